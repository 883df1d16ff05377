' Access（レポート プログラム）の代役（スタンドイン）です。本物の Microsoft Access の代わりに
' CreateObject("Access.Application") で作られ、XSP.clsReportFunc が呼ぶメンバーだけを持ちます。
' このファイル: DoCmd（レポートを開く・印刷する・閉じる）と、印刷・プレビュー依頼の記録。
'
' 依頼の記録は印刷フォルダー（環境定義 PrintDir）の 1 依頼 1 ファイル（UTF-8 テキスト）です。
'   ファイル名  yyyyMMddHHmmssfff_<レポート名>_<PRINT|PREVIEW>[_n].txt
'   内容        REPORT_FILE=帳票ファイル / REPORT_NM=レポート名 / COPIES=部数（プレビューは 0）/
'               MODE=PRINT|PREVIEW / TIME=yyyy/MM/dd HH:mm:ss.fff

''' <summary>
''' DoCmd の代役
''' </summary>
<ComVisible(True)>
Public Class DoCmd

    'Access の定数（AcView, AcObjectType）
    Private Const acViewNormal As Integer = 0
    Private Const acViewPreview As Integer = 2
    Private Const acReport As Integer = 3

    '記録の種類
    Private Const MODE_PRINT As String = "PRINT"
    Private Const MODE_PREVIEW As String = "PREVIEW"

    Private ReadOnly _app As Application
    'プレビューで開いているレポート（最後が作業中のオブジェクト）
    Private ReadOnly _openReports As New List(Of String)

    Friend Sub New(ByVal app As Application)
        _app = app
    End Sub

    ''' <summary>
    ''' レポートを開きます。View が acViewNormal なら 1 部印刷し、acViewPreview ならプレビューで開きます
    ''' （画面表示中ならプレビューの依頼として記録します）。
    ''' </summary>
    ''' <param name="ReportName">レポート名</param>
    ''' <param name="View">acViewNormal(0) / acViewPreview(2)</param>
    Public Sub OpenReport(ByVal ReportName As String, Optional ByVal View As Integer = acViewNormal)
        Dim name As String = getReport(ReportName)
        Select Case View
            Case acViewNormal
                ' Real Access sends the report to the printer. This stub only writes a one-copy
                ' request file into PrintDir.
                record(name, 1, MODE_PRINT)
            Case acViewPreview
                _openReports.Remove(name)
                _openReports.Add(name)
                ' Real Access shows a preview window. This stub records a preview only while
                ' Visible is True; otherwise it only makes the report the active one for PrintOut.
                If _app.Visible Then
                    record(name, 0, MODE_PREVIEW)
                End If
            Case Else
                Throw New COMException("このビューでレポートを開くことはできません。", &H800A09B6)
        End Select
    End Sub

    ''' <summary>
    ''' 作業中のオブジェクト（最後に開いたレポート）を Copies 部印刷します。
    ''' </summary>
    ''' <param name="Copies">部数</param>
    Public Sub PrintOut(Optional ByVal Copies As Integer = 1)
        If _app.currentDb Is Nothing OrElse _openReports.Count = 0 Then
            Throw New COMException("コマンドまたはアクション 'PrintOut' は現在利用できません。", &H800A07FE)
        End If
        If Copies < 1 Then
            Throw New COMException("部数の値が正しくありません。", &H800A0851)
        End If
        record(_openReports(_openReports.Count - 1), Copies, MODE_PRINT)
    End Sub

    ''' <summary>
    ''' 開いているレポートを閉じます（開いていなければ何もしません）。
    ''' </summary>
    ''' <param name="ObjectType">acReport(3)</param>
    ''' <param name="ObjectName">レポート名</param>
    ''' <param name="Save">保存の方法（帳票は保存するものが無いため使いません）</param>
    Public Sub Close(ByVal ObjectType As Integer, ByVal ObjectName As String, ByVal Save As Integer)
        ' Real Access's Close also closes other object types and honours Save. This stub throws
        ' for anything but acReport and ignores Save.
        If ObjectType <> acReport Then
            Throw New COMException("このオブジェクトの種類は閉じられません。", &H800A09B6)
        End If
        For i As Integer = _openReports.Count - 1 To 0 Step -1
            If String.Equals(_openReports(i), ObjectName, StringComparison.OrdinalIgnoreCase) Then
                _openReports.RemoveAt(i)
            End If
        Next
    End Sub

    ''' <summary>
    ''' 帳票ファイルを閉じるときに、開いているレポートをすべて閉じます。
    ''' </summary>
    Friend Sub closeAll()
        _openReports.Clear()
    End Sub

    ''' <summary>
    ''' 開いている帳票ファイルにあるレポート名。帳票ファイルが無い、またはレポートが無い場合は例外です。
    ''' </summary>
    Private Function getReport(ByVal reportName As String) As String
        If _app.currentDb Is Nothing Then
            Throw New COMException("データベースが開かれていないため、この操作は実行できません。", &H800A09B6)
        End If
        Dim name As String = _app.findReport(reportName)
        If name Is Nothing Then
            Throw New COMException("レポート名 '" & reportName & "' が正しくないか、存在しないレポートを参照しています。", &H800A0837)
        End If
        Return name
    End Function

    ''' <summary>
    ''' 印刷・プレビューの依頼を印刷フォルダーに 1 ファイルで記録します。
    ''' </summary>
    Private Sub record(ByVal reportName As String, ByVal copies As Integer, ByVal mode As String)
        Dim cfg As XCM.datConfig = XCM.clsSysMst.ctlConfigData
        If cfg Is Nothing Then
            cfg = New XCM.clsConfig().getConfig()
        End If
        Dim dir As String = cfg.PrintDir
        Directory.CreateDirectory(dir)

        Dim reqTime As DateTime = DateTime.Now
        Dim text As New System.Text.StringBuilder
        text.Append("REPORT_FILE=").Append(_app.currentDb).Append(vbLf)
        text.Append("REPORT_NM=").Append(reportName).Append(vbLf)
        text.Append("COPIES=").Append(copies.ToString()).Append(vbLf)
        text.Append("MODE=").Append(mode).Append(vbLf)
        text.Append("TIME=").Append(reqTime.ToString("yyyy/MM/dd HH:mm:ss.fff")).Append(vbLf)
        Dim bytes As Byte() = New System.Text.UTF8Encoding(False).GetBytes(text.ToString())

        '同じ時刻の依頼は連番を付けて別のファイルにする
        Dim baseName As String = reqTime.ToString("yyyyMMddHHmmssfff") & "_" & reportName & "_" & mode
        Dim n As Integer = 0
        Do
            Dim fileName As String = Path.Combine(dir, baseName & If(n = 0, "", "_" & n.ToString()) & ".txt")
            Try
                Using fs As New FileStream(fileName, FileMode.CreateNew, FileAccess.Write)
                    fs.Write(bytes, 0, bytes.Length)
                End Using
                Exit Do
            Catch ex As IOException When File.Exists(fileName)
                n += 1
            End Try
        Loop
    End Sub

End Class

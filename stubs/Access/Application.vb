' Access（レポート プログラム）の代役（スタンドイン）です。本物の Microsoft Access の代わりに
' CreateObject("Access.Application") で作られ、XSP.clsReportFunc が呼ぶメンバーだけを持ちます。
' 帳票ファイル（XTM_PRINTSETTING_ACCESS.FILE_NM）を開き、印刷・プレビューの依頼を
' 環境定義の印刷フォルダー（datConfig.PrintDir）に 1 依頼 1 ファイルで記録します。
' 帳票のデータそのものは、呼出し側がワークテーブル（XTW_HEADER_WORK と各帳票ワーク）に書いた行です。
' このファイル: Application（ProgId "Access.Application"）。
'
' 帳票ファイルの代役は 1 行 1 レポート名のテキストです（空行と ' で始まる行は読み飛ばします）。

''' <summary>
''' Access.Application の代役。Mono の CreateObject は、プログラムのフォルダーの DLL から
''' ProgId 属性（または完全名）が "Access.Application" のクラスを探して作ります。
''' </summary>
<ProgId("Access.Application")>
<ComVisible(True)>
Public Class Application

    'レポートを開いている DoCmd
    Private ReadOnly _doCmd As DoCmd
    '開いている帳票ファイル（フルパス）
    Private _currentDb As String = Nothing
    '帳票ファイルにあるレポート名
    Private ReadOnly _reports As New List(Of String)
    '終了済み
    Private _quit As Boolean = False

    Public Sub New()
        _doCmd = New DoCmd(Me)
    End Sub

    ''' <summary>
    ''' 画面に表示するか（プレビューは表示中のときだけ利用者に見える）
    ''' </summary>
    Public Property Visible As Boolean = False

    ''' <summary>
    ''' 利用者に操作を任せるか（True なら呼出し側が参照を放しても閉じない）
    ''' </summary>
    Public Property UserControl As Boolean = False

    ''' <summary>
    ''' DoCmd オブジェクト
    ''' </summary>
    Public ReadOnly Property DoCmd As DoCmd
        Get
            chkQuit()
            Return _doCmd
        End Get
    End Property

    ''' <summary>
    ''' 帳票ファイルを開き、その中のレポート名を読みます。
    ''' ファイルが無い、または既に開いている場合は例外です。
    ''' </summary>
    ''' <param name="filepath">帳票ファイルのパス</param>
    Public Sub OpenCurrentDatabase(ByVal filepath As String)
        chkQuit()
        If _currentDb IsNot Nothing Then
            Throw New COMException("既にデータベースを開いています。", &H800A1EBB)
        End If
        If String.IsNullOrEmpty(filepath) OrElse Not File.Exists(filepath) Then
            Throw New COMException("データベース '" & filepath & "' を開けません。ファイルが存在しないか、他のユーザーが排他的に開いています。", &H800A1EBA)
        End If
        _reports.Clear()
        For Each line As String In File.ReadAllLines(filepath)
            Dim name As String = line.Trim()
            If name.Length > 0 AndAlso Not name.StartsWith("'") Then
                _reports.Add(name)
            End If
        Next
        _currentDb = Path.GetFullPath(filepath)
    End Sub

    ''' <summary>
    ''' 帳票ファイルを閉じます（開いているレポートも閉じます）。
    ''' </summary>
    Public Sub CloseCurrentDatabase()
        chkQuit()
        _doCmd.closeAll()
        _reports.Clear()
        _currentDb = Nothing
    End Sub

    ''' <summary>
    ''' 終了します。以後このオブジェクトは使えません。
    ''' </summary>
    ''' <param name="[Option]">保存の方法（帳票は保存するものが無いため使いません）</param>
    Public Sub Quit(Optional ByVal [Option] As Integer = 1)
        If _currentDb IsNot Nothing Then
            CloseCurrentDatabase()
        End If
        _quit = True
    End Sub

    ''' <summary>
    ''' 開いている帳票ファイル（無ければ Nothing）
    ''' </summary>
    Friend ReadOnly Property currentDb As String
        Get
            Return _currentDb
        End Get
    End Property

    ''' <summary>
    ''' 開いている帳票ファイルにあるレポート名（大文字小文字は区別しない）。無ければ Nothing。
    ''' </summary>
    Friend Function findReport(ByVal reportName As String) As String
        For Each name As String In _reports
            If String.Equals(name, reportName, StringComparison.OrdinalIgnoreCase) Then
                Return name
            End If
        Next
        Return Nothing
    End Function

    Private Sub chkQuit()
        If _quit Then
            Throw New COMException("オブジェクトは既に終了しています。", &H80010108)
        End If
    End Sub

End Class

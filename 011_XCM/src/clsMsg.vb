''' <summary>
''' メッセージマスタ（XTM_MESSAGE）。setData で全件をプロセス内に読み込み、メッセージIDで文言を返します。
''' 文言のパラメータは {0}, {1} …（String.Format）、文言中の "\n" は改行です。
''' メッセージの種類はメッセージIDの先頭文字（S/E=エラー、Q=確認、I=情報、W=警告）で決まります。
''' 起動時のエラー文言（getMessageShare）はデータベースを使わずにこのクラスが持ちます。
''' </summary>
Public Class clsMsg

    'メッセージボックスの標題
    Public Const CST_MSG_CAPTION As String = "メッセージ"
    'パラメータの最大数
    Private Const CST_PRM_MAX As Integer = 10

    '読み込んだメッセージ（プロセス内で共有）
    Private Shared _messages As Dictionary(Of String, String) = Nothing
    ''' <summary>
    ''' Guards the swap of _messages in loadData.
    ''' </summary>
    Private Shared ReadOnly _lockObj As New Object

    ''' <summary>
    ''' 起動時エラーの文言（エラー番号順）
    ''' </summary>
    Private Shared ReadOnly _startupMsg As String() = New String() {
        "起動処理でエラーが発生しました。",
        "環境定義ファイルの読込みに失敗しました。",
        "データベースからの情報の取得に失敗しました。" & vbCrLf & "データベースの接続設定と起動状態を確認してください。",
        "病歴大将は既に起動しています。",
        "起動処理でエラーが発生しました。",
        "終了処理でエラーが発生しました。",
        "データベースのバージョンがプログラムより古いため起動できません。" & vbCrLf & "データベースを更新してください。",
        "プログラムのバージョンがデータベースより古いため起動できません。" & vbCrLf & "プログラムを更新してください。"}

    ''' <summary>
    ''' メッセージマスタの1行
    ''' </summary>
    Friend NotInheritable Class datXTM_MESSAGE
        ''' <summary>
        ''' Holds the MSG_ID and MSG_TEXT columns selected by loadData.
        ''' </summary>
        Public MSG_ID As String = Nothing
        Public MSG_TEXT As String = Nothing
    End Class

    ''' <summary>
    ''' メッセージマスタから全件を読み込みます。読み込んだ件数を返し、失敗した場合は -1（詳細は clsSysMst.getMsgErr）。
    ''' </summary>
    Public Function setData() As Integer
        ' Every call reloads from the database and replaces the whole shared dictionary.
        Return loadData()
    End Function

    ''' <summary>
    ''' メッセージの文言を返します。
    ''' </summary>
    ''' <param name="formName">呼出し元のフォーム名</param>
    ''' <param name="msgId">メッセージID</param>
    Public Function getMessage(ByVal formName As String, ByVal msgId As String) As String
        ' No parameters are passed, so any {0}… placeholders in the text become empty strings.
        Return getMessageText(msgId, Nothing)
    End Function

    ''' <summary>
    ''' メッセージの文言（{0}… にパラメータを埋め込み）を返します。
    ''' </summary>
    Public Function getMessage(ByVal formName As String, ByVal msgId As String, ByVal prm() As String) As String
        Return getMessageText(msgId, prm)
    End Function

    ''' <summary>
    ''' 起動時エラーの文言（データベースを使いません）。
    ''' 2=データベース（メッセージマスタ）読込エラー、3=二重起動、4=起動時の例外、5=終了時の例外、
    ''' 6=プログラムのバージョンがデータベースより新しい、7=データベースのバージョンがプログラムより新しい。
    ''' </summary>
    Public Shared Function getMessageShare(ByVal formName As String, ByVal errNo As Integer) As String
        ' An out-of-range number falls back to entry 0, the generic startup error.
        If errNo < 0 OrElse errNo >= _startupMsg.Length Then
            errNo = 0
        End If
        Return _startupMsg(errNo)
    End Function

    ''' <summary>
    ''' メッセージIDの文言にパラメータを埋め込んで返します。読込み前ならここで読み込みます。
    ''' 登録の無いメッセージIDは、その旨の文言を返します。
    ''' </summary>
    Public Shared Function getMessageText(ByVal msgId As String, ByVal prm() As String) As String
        Dim text As String = Nothing
        ' The argument array is fixed at 10, so placeholders {0} to {9} always resolve. Missing or
        ' Nothing parameters become empty strings: "{0} / {1}" with prm {"X"} gives "X / ".
        Dim args(CST_PRM_MAX - 1) As Object
        If _messages Is Nothing Then
            ' Messages load lazily on first use. If the load fails, _messages stays Nothing and
            ' the next call tries again.
            loadData()
        End If
        ' An unknown, Nothing or unloadable ID returns a notice with the ID. Any parameters are
        ' appended, separated by spaces, without formatting.
        If _messages Is Nothing OrElse msgId Is Nothing OrElse Not _messages.TryGetValue(msgId, text) Then
            text = "メッセージが登録されていません。（" & msgId & "）"
            If prm IsNot Nothing Then
                text = text & " " & String.Join(" ", prm)
            End If
            Return text
        End If
        ' A literal backslash-n stored in the table becomes CRLF before formatting.
        text = text.Replace("\n", vbCrLf)

        For i As Integer = 0 To CST_PRM_MAX - 1
            args(i) = String.Empty
            If prm IsNot Nothing AndAlso i < prm.Length AndAlso prm(i) IsNot Nothing Then
                args(i) = prm(i)
            End If
        Next
        Try
            Return String.Format(text, args)
        Catch ex As FormatException
            ' Placeholders above {9} or stray braces throw FormatException, and then the text is
            ' returned without substitution but with its line breaks converted.
            Return text
        End Try
    End Function

    ''' <summary>
    ''' メッセージIDの種類（先頭文字：Q=確認、I=情報、W=警告、それ以外=エラー）
    ''' </summary>
    Public Shared Function getMsgKind(ByVal msgId As String) As clsSysMst.msgBoxKind
        If String.IsNullOrEmpty(msgId) Then
            Return clsSysMst.msgBoxKind.msgError
        End If
        ' The first character is compared case-insensitively, so "q001" is a question. S, E and
        ' any other letter give an error.
        Select Case Char.ToUpperInvariant(msgId.Chars(0))
            Case "Q"c
                Return clsSysMst.msgBoxKind.msgQuestion
            Case "I"c
                Return clsSysMst.msgBoxKind.msgInformation
            Case "W"c
                Return clsSysMst.msgBoxKind.msgWarning
            Case Else
                Return clsSysMst.msgBoxKind.msgError
        End Select
    End Function

    ''' <summary>
    ''' メッセージIDの種類に応じたアイコン
    ''' </summary>
    Public Shared Function getMsgIcon(ByVal msgId As String) As MessageBoxIcon
        ' Each kind maps to a MessageBoxIcon. Error is the default, so an empty ID shows the error
        ' icon.
        Select Case getMsgKind(msgId)
            Case clsSysMst.msgBoxKind.msgQuestion
                Return MessageBoxIcon.Question
            Case clsSysMst.msgBoxKind.msgInformation
                Return MessageBoxIcon.Information
            Case clsSysMst.msgBoxKind.msgWarning
                Return MessageBoxIcon.Warning
            Case Else
                Return MessageBoxIcon.Error
        End Select
    End Function

    Private Shared Function loadData() As Integer
        Dim lst As New ArrayList
        ' Lookups ignore case. If two IDs are equal after trimming, the row read later wins, and a
        ' Nothing text is stored as empty.
        Dim dic As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Try
            ' The connection is opened only for the query. Using disposes it before the dictionary
            ' is built.
            Using db As New clsDB(clsSysMst.ctlConfigData, False)
                db.setSQL("SELECT MSG_ID, MSG_TEXT FROM XTM_MESSAGE", False)
                db.execQuery(GetType(datXTM_MESSAGE), lst, False)
            End Using
            For Each rec As datXTM_MESSAGE In lst
                If rec.MSG_ID IsNot Nothing Then
                    dic(rec.MSG_ID.Trim) = If(rec.MSG_TEXT, String.Empty)
                End If
            Next
            ' The dictionary is assigned only after it is fully built, so a failed load leaves the
            ' previous set in place.
            SyncLock _lockObj
                _messages = dic
            End SyncLock
            Return dic.Count
        Catch ex As Exception
            ' The error detail is kept for clsSysMst.getMsgErr, and callers see only -1.
            clsSysMst.setMsgErr(ex.Message)
            Return -1
        End Try
    End Function

End Class

''' <summary>
''' マスタ保守画面（XMS000F020／XMS000F030）の共通処理。画面を渡して作り、使い終わったら Dispose します。
''' </summary>
Public Class clsMstMenteCom
    Implements IDisposable

    '対象の画面
    Private _form As XMS000F020

    ''' <param name="form">対象のマスタ保守画面</param>
    Public Sub New(ByVal form As XMS000F020)
        _form = form
    End Sub

    ''' <summary>
    ''' 詳細に入力されたキーと一致する一覧の行を選び、その値を詳細に表示します。
    ''' 一致する行が無く、一覧の行を表示中だった場合は新規入力状態に戻します（入力したキーは残します）。
    ''' </summary>
    Public Sub selectRowFromData()
        _form.selectRowFromData()
    End Sub

    ''' <summary>
    ''' 詳細の入力項目と一覧の使用可否を設定します（編集の制限）。
    ''' </summary>
    ''' <param name="enabled">詳細の入力項目と一覧の使用可否</param>
    ''' <param name="ctrls">個別に設定するコントロール（コントロール名 → 使用可否）</param>
    Public Sub setEnabled(ByVal enabled As Boolean, ByVal ctrls As Hashtable)
        _form.setEnabled(enabled, ctrls)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _form = Nothing
    End Sub

End Class

' Serves as the main menu screen. On load it calls setStartStatus and closes itself if that
' returns False, recording the failure in pbExclusive so the closing handler skips delStartStatus.
' All nine menu buttons share one click handler, which picks a target form by the clicked button's
' name and passes a new instance to nextForm, showing a wait cursor meanwhile. Errors in load,
' close and click go to ErrorProc, and a load error also calls CancelProc.
Imports XCM
Public Class MAX010F010
    '========================================================================================
    'プロパティ定義 
    '========================================================================================
    Private pbExclusive As Boolean = False

    '========================================================================================
    'イベント 
    '========================================================================================
    '----------------------------------------------------------------------------------------
    '   初期表示
    '----------------------------------------------------------------------------------------
    Private Sub MAX010F010_Load(sender As Object, e As EventArgs) Handles Me.Load
        log(clsSysMst.logLevel.logNML, "MAX010F010_Load", "メニュー画面＿初期設定 Start")
        Try
            ' The flag is set before Close because Close raises FormClosing, which must already
            ' see it as True to skip delStartStatus.
            If setStartStatus(False) = False Then
                pbExclusive = True
                Close()
                Exit Sub
            End If
            ' Gives the first menu button the initial focus.
            btn001MAX010F010.Select()
        Catch ex As Exception
            ErrorProc(ex, True)
            ' Only the load path calls CancelProc after ErrorProc; the closing and click handlers
            ' report errors without it.
            CancelProc()
        End Try
    End Sub

    Private Sub MAX010F010_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        log(clsSysMst.logLevel.logNML, "MAX010F010_FormClosing", "メニュー画面＿閉じる Start")
        Try
            ' Skipped after a False result from setStartStatus in load, so delStartStatus runs
            ' only for an instance that passed that check.
            If Not pbExclusive Then delStartStatus()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
    '----------------------------------------------------------------------------------------
    '   ボタンイベント
    '----------------------------------------------------------------------------------------
    Private Sub menuBtn_Click(sender As Object, e As EventArgs) Handles btn001MAX010F010.Click _
        , btn002MAX010F010.Click _
        , btn003MAX010F010.Click _
        , btn004MAX010F010.Click _
        , btn005MAX010F010.Click _
        , btn006MAX010F010.Click _
        , btn007MAX010F010.Click _
        , btn008MAX010F010.Click _
        , btn009MAX010F010.Click
        log(clsSysMst.logLevel.logNML, "menubtn_Click", "メニューボタンクリック Start")
        Try
            Try
                Cursor = Cursors.WaitCursor    '処理中カーソル

                ' sender.name is read late-bound and compared with each button's name. Neither the
                ' case order nor the circled numbers in the comments follow the button numbers:
                ' btn004 opens MAX050F010 and btn005 opens MAX060F010. Each of the nine handled
                ' buttons has a case, so Case Else is not reached from these handlers.
                Select Case sender.name
                    Case btn001MAX010F010.Name     '①未入力チェック
                        Dim frm As MAX020F010
                        Try
                            frm = New MAX020F010
                            nextForm(frm)
                        Finally
                            ' Only clears the local reference, whether nextForm returned normally
                            ' or threw.
                            frm = Nothing
                        End Try
                    Case btn002MAX010F010.Name     '②論理チェック 
                        Dim frm As MAX030F010
                        Try
                            frm = New MAX030F010
                            nextForm(frm)
                        Finally
                            frm = Nothing
                        End Try
                    Case btn003MAX010F010.Name     '③貸出履歴削除
                        Dim frm As MAX040F010
                        Try
                            frm = New MAX040F010
                            nextForm(frm)
                        Finally
                            frm = Nothing
                        End Try
                    Case btn005MAX010F010.Name     '④医療費明細削除
                        Dim frm As MAX060F010
                        Try
                            frm = New MAX060F010
                            nextForm(frm)
                        Finally
                            frm = Nothing
                        End Try
                    Case btn006MAX010F010.Name     '④診療圏変更
                        Dim frm As MAX070F010
                        Try
                            frm = New MAX070F010
                            nextForm(frm)
                        Finally
                            frm = Nothing
                        End Try
                    Case btn009MAX010F010.Name     '④職員名変更
                        Dim frm As MAX100F010
                        Try
                            frm = New MAX100F010
                            nextForm(frm)
                        Finally
                            frm = Nothing
                        End Try
                    Case btn007MAX010F010.Name     '⑤患者番号変更
                        Dim frm As MAX080F010
                        Try
                            frm = New MAX080F010
                            nextForm(frm)
                        Finally
                            frm = Nothing
                        End Try
                    Case btn008MAX010F010.Name     '⑥患者番号統合
                        Dim frm As MAX090F010
                        Try
                            frm = New MAX090F010
                            nextForm(frm)
                        Finally
                            frm = Nothing
                        End Try
                    Case btn004MAX010F010.Name     '⑥矛盾データ削除
                        Dim frm As MAX050F010
                        Try
                            frm = New MAX050F010
                            nextForm(frm)
                        Finally
                            frm = Nothing
                        End Try
                    Case Else
                        'ボタン選択なし

                End Select
            Catch ex As Exception
                ' The error is caught inside the outer Try, so the Finally below still restores
                ' the cursor.
                ErrorProc(ex, True)
            End Try
        Finally
            ' Runs after both success and a handled error, so the wait cursor from the start of
            ' the handler is reset after every menu action.
            Cursor = Cursors.Default    '標準カーソル
        End Try
    End Sub
    '========================================================================================
    '内部処理
    '========================================================================================

End Class

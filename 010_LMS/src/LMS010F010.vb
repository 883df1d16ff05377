' Serves as a menu form that, on load, calls setStartStatus and closes itself at once when that
' returns False, recording the case in pbExclusive. The closing handler reads pbExclusive so that
' delStartStatus runs only when load did not take that early-close path. Each of the fourteen
' button handlers follows one pattern: log the click, build a new instance of one target screen
' form, hand it to nextForm, pass any exception to ErrorProc and clear the local reference. Three
' targets come from the XMS namespace; the rest are LMS screens.
Imports XCM

Public Class LMS010F010
    '*******************************************************************************
    '　処理概要　：　ロード処理
    '　引数　　　：　sender : オブジェクト
    '　　　　　　　　e      : イベント
    ' *******************************************************************************
    Dim pbExclusive As Boolean = False

    '**
    ' * ロード処理
    ' *
    ' * @param sender オブジェクト
    ' * @param e イベント
    ' *
    Private Sub LMS010F010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Stops the start-up work, including the setStartStatus call, on a form that has already
        ' been disposed.
        If Me.IsDisposed Then
            Exit Sub
        End If
        log(clsSysMst.logLevel.logDBG, "LMS010F010_Load", "画面ロード START")

        ' setStartStatus is called with False. Only a False result leads to the early close; a
        ' True result leaves the form open with pbExclusive still False.
        Try
            '開始し状態の設定
            If setStartStatus(False) = False Then
                '強制遷移する判定ボタンをクリック
                Call setCloseFlg()
                ' Must be set before Me.Close, because the FormClosing handler reads this flag to
                ' skip delStartStatus for a form whose setStartStatus returned False.
                pbExclusive = True
                Me.Close()
                Exit Sub

            End If
        Catch ex As Exception
            ' pbExclusive is still False on this path, so a later close of the form will call
            ' delStartStatus; CancelProc runs only after ErrorProc has handled the exception.
            ErrorProc(ex, True)
            CancelProc()
            Exit Sub
        End Try

    End Sub

    '*******************************************************************************
    '　処理概要　：　フォームクロージングイベント
    '　引数　　　：　sender : オブジェクト
    '　　　　　　　　e      : イベント
    ' *******************************************************************************
    Private Sub LMS010F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log(clsSysMst.logLevel.logDBG, "LMS010F010_FormClosing", "画面クローズ START")

        Try
            ' True only when load closed the form after setStartStatus returned False; on every
            ' other close, including one after a load exception, delStartStatus runs.
            If pbExclusive = False Then
                '排他ステータス解除 
                delStartStatus()
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
            ' FormClosingEventArgs.Cancel is left untouched, so the form still closes after a
            ' failure in delStartStatus.
            Exit Sub ' 特に復旧する場所がないので終了
        End Try
    End Sub
    '*******************************************************************************
    '　処理概要　：　ボタンクリック処理
    '　引数　　　：　sender : オブジェクト
    '　　　　　　　　e      : イベント
    ' *******************************************************************************
    '*******************************************************************************
    '　ボタンクリック処理　管理物　
    '*******************************************************************************

    '**
    ' * ボタンクリック処理
    ' *
    ' * @param sender オブジェクト
    ' * @param e イベント
    ' *
    Private Sub btn003LMS010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn003LMS010F010.Click

        ' The button suffix and the target number do not line up (003 opens LMS020F010), so the
        ' log label is the readable link between button and screen.
        log(clsSysMst.logLevel.logDBG, "btn003LMS010F010_Click", "管理物ボタンクリック Start")

        ' The target form is created before the Try, so only exceptions raised inside nextForm
        ' reach ErrorProc; every handler below is laid out the same way.
        Dim frm As New LMS020F010
        Try
            nextForm(frm)

        Catch ex As Exception
            ErrorProc(ex, True)

        Finally
            ' Clears only this local variable and does not dispose the form; what happens to the
            ' shown screen is left to nextForm.
            frm = Nothing
        End Try
    End Sub

    '*******************************************************************************
    '　ボタンクリック処理　管理状況　
    '*******************************************************************************

    '**
    ' * ボタンクリック処理
    ' *
    ' * @param sender オブジェクト
    ' * @param e イベント
    ' *
    Private Sub btn004LMS010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn004LMS010F010.Click

        ' Same pattern as the handler above, with LMS030F010 as the target.
        log(clsSysMst.logLevel.logDBG, "btn004LMS010F010_Click", "管理物管理状況ボタンクリック Start")

        Dim frm As New LMS030F010
        Try
            nextForm(frm)

        Catch ex As Exception
            ErrorProc(ex, True)

        Finally
            frm = Nothing
        End Try
    End Sub
    '*******************************************************************************
    '　ボタンクリック処理　管理物保管場所　
    '*******************************************************************************

    '**
    ' * ボタンクリック処理
    ' *
    ' * @param sender オブジェクト
    ' * @param e イベント
    ' *
    Private Sub btn005LMS010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn005LMS010F010.Click

        ' Same pattern, with LMS040F010 as the target.
        log(clsSysMst.logLevel.logDBG, "btn005LMS010F010_Click", "管理物保管場所ボタンクリック Start")

        Dim frm As New LMS040F010
        Try
            nextForm(frm)

        Catch ex As Exception
            ErrorProc(ex, True)

        Finally
            frm = Nothing
        End Try
    End Sub
    '*******************************************************************************
    '　ボタンクリック処理　貸出目的　　2012/07/10
    '*******************************************************************************

    '**
    ' * ボタンクリック処理
    ' *
    ' * @param sender オブジェクト
    ' * @param e イベント
    ' *
    Private Sub btn006LMS010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn006LMS010F010.Click

        ' Same pattern, with LMS050F010 as the target.
        log(clsSysMst.logLevel.logDBG, "btn006LMS010F010_Click", "貸出目的ボタンクリック Start")

        Dim frm As New LMS050F010
        Try
            nextForm(frm)

        Catch ex As Exception
            ErrorProc(ex, True)

        Finally
            frm = Nothing
        End Try
    End Sub

    '****************************************************************************************
    '　ボタンクリック処理　管理物所在場所
    '****************************************************************************************
    '2012/07/10

    '**
    ' * ボタンクリック処理
    ' *
    ' * @param sender オブジェクト
    ' * @param e イベント
    ' *
    Private Sub btn007LMS010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn007LMS010F010.Click

        ' Same pattern, with LMS060F010 as the target.
        log(clsSysMst.logLevel.logDBG, "btn007LMS010F010_Click", "管理物所在場所ボタンクリック Start")

        Dim frm As New LMS060F010
        Try
            nextForm(frm)

        Catch ex As Exception
            ErrorProc(ex, True)

        Finally
            frm = Nothing
        End Try
    End Sub

    '*******************************************************************************
    '　ボタンクリック処理　貸出コンボ
    '*******************************************************************************
    '2012/07/13
    '**
    ' * ボタンクリック処理
    ' *
    ' * @param sender オブジェクト
    ' * @param e イベント
    ' *
    Private Sub btn008LMS010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn008LMS010F010.Click

        ' Same pattern, with LMS070F010 as the target.
        log(clsSysMst.logLevel.logDBG, "btn008LMS010F010_Click", "貸出コンボボタンクリック Start")

        Dim frm As New LMS070F010
        Try
            nextForm(frm)

        Catch ex As Exception
            ErrorProc(ex, True)

        Finally
            frm = Nothing
        End Try
    End Sub
    '*******************************************************************************
    '　ボタンクリック処理　区分コンボ
    '*******************************************************************************
    '2012/07/13
    '**
    ' * ボタンクリック処理
    ' *
    ' * @param sender オブジェクト
    ' * @param e イベント
    ' *
    Private Sub btn009LMS010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn009LMS010F010.Click

        ' Same pattern, with LMS080F010 as the target. The button numbering jumps from 009 to 011
        ' here, so no handler has the suffix 010.
        log(clsSysMst.logLevel.logDBG, "btn009LMS010F010_Click", "区分ボタンクリック Start")

        Dim frm As New LMS080F010
        Try
            nextForm(frm)

        Catch ex As Exception
            ErrorProc(ex, True)

        Finally
            frm = Nothing
        End Try
    End Sub
    '*******************************************************************************
    '　ボタンクリック処理　貸出自由項目
    '*******************************************************************************
    '2012/07/13
    '**
    ' * ボタンクリック処理
    ' *
    ' * @param sender オブジェクト
    ' * @param e イベント
    ' *
    Private Sub btn011LMS010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn011LMS010F010.Click

        ' Same pattern, with LMS100F010 as the target; no handler opens an LMS090 screen.
        log(clsSysMst.logLevel.logDBG, "btn011LMS010F010_Click", "貸出自由項目ボタンクリック Start")

        Dim frm As New LMS100F010
        Try
            nextForm(frm)

        Catch ex As Exception
            ErrorProc(ex, True)

        Finally
            frm = Nothing
        End Try
    End Sub
    '*******************************************************************************
    '　ボタンクリック処理　職員　　 
    '*******************************************************************************
    '2012/07/29
    '**
    ' * ボタンクリック処理
    ' *
    ' * @param sender オブジェクト
    ' * @param e イベント
    ' *
    Private Sub btn016LMS010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn016LMS010F010.Click

        log(clsSysMst.logLevel.logDBG, "btn016LMS010F010_Click", "職員ボタンクリック Start")

        ' Unlike the LMS targets, this screen is qualified with the XMS namespace, yet it goes
        ' through the same nextForm call.
        Dim frm As New XMS.XMS020F010
        Try
            nextForm(frm)

        Catch ex As Exception
            ErrorProc(ex, True)

        Finally
            frm = Nothing
        End Try
    End Sub
    '*******************************************************************************
    '　ボタンクリック処理　使用者　　 
    '*******************************************************************************
    '2012/07/29
    '**
    ' * ボタンクリック処理
    ' *
    ' * @param sender オブジェクト
    ' * @param e イベント
    ' *
    Private Sub btn017LMS010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn017LMS010F010.Click

        log(clsSysMst.logLevel.logDBG, "btn017LMS010F010_Click", "使用者ボタンクリック Start")

        ' Second of the three XMS targets, handled exactly as the one above.
        Dim frm As New XMS.XMS030F010
        Try
            nextForm(frm)

        Catch ex As Exception
            ErrorProc(ex, True)

        Finally
            frm = Nothing
        End Try
    End Sub
    '*******************************************************************************
    '　ボタンクリック処理　病院名　　 
    '*******************************************************************************
    '2012/07/29
    '**
    ' * ボタンクリック処理
    ' *
    ' * @param sender オブジェクト
    ' * @param e イベント
    ' *
    Private Sub btn019LMS010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn019LMS010F010.Click

        log(clsSysMst.logLevel.logDBG, "btn019LMS010F010_Click", "病院名ボタンクリック Start")

        ' Third XMS target; from here on the handlers return to LMS screens.
        Dim frm As New XMS.XMS040F010
        Try
            nextForm(frm)

        Catch ex As Exception
            ErrorProc(ex, True)

        Finally
            frm = Nothing
        End Try
    End Sub

    '*******************************************************************************
    '　ボタンクリック処理　明細一括作成　　 
    '*******************************************************************************
    '2012/07/29
    '**
    ' * ボタンクリック処理
    ' *
    ' * @param sender オブジェクト
    ' * @param e イベント
    ' *
    Private Sub btn021LMS010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn021LMS010F010.Click

        log(clsSysMst.logLevel.logDBG, "btn021LMS010F010_Click", "明細一括作成ボタンクリック Start")

        ' Same pattern, with LMS110F010 as the target.
        Dim frm As New LMS110F010
        Try
            nextForm(frm)

        Catch ex As Exception
            ErrorProc(ex, True)

        Finally
            frm = Nothing
        End Try
    End Sub
    '*******************************************************************************
    '　ボタンクリック処理　目的別保管場所　　
    '*******************************************************************************
    '2012/07/30
    '**
    ' * ボタンクリック処理
    ' *
    ' * @param sender オブジェクト
    ' * @param e イベント
    ' *
    Private Sub btn022LMS010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn022LMS010F010.Click

        log(clsSysMst.logLevel.logDBG, "btn022LMS010F010_Click", "目的別保管場所ボタンクリック Start")

        ' Same pattern, with LMS120F010 as the target.
        Dim frm As New LMS120F010
        Try
            nextForm(frm)

        Catch ex As Exception
            ErrorProc(ex, True)

        Finally
            frm = Nothing
        End Try
    End Sub
    '*******************************************************************************
    '　ボタンクリック処理　目的別所在場所
    '*******************************************************************************
    '2012/07/30
    '**
    ' * ボタンクリック処理
    ' *
    ' * @param sender オブジェクト
    ' * @param e イベント
    ' *
    Private Sub btn023LMS010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn023LMS010F010.Click

        log(clsSysMst.logLevel.logDBG, "btn023LMS010F010_Click", "目的別所在場所ボタンクリック Start")

        ' Last handler in the class, with LMS130F010 as the target and the same error handling and
        ' cleanup as the others.
        Dim frm As New LMS130F010
        Try
            nextForm(frm)

        Catch ex As Exception
            ErrorProc(ex, True)

        Finally
            frm = Nothing
        End Try
    End Sub
End Class

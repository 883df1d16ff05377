' Menu form that allows one running instance, opens LAX020F010 through nextForm, and closes on a
' button or F12. Load calls setStartStatus(False). If that fails, it calls setCloseFlg and closes.
' Otherwise it sets pbExclusive, so FormClosing calls delStartStatus only for an instance that
' passed the check. Both close paths go through EndProc.
Imports XCM.clsSysMst

Public Class LAX010F010

    ' 排他フラグ
    Private pbExclusive As Boolean = False

#Region " イベント "

    ''' <summary>
    ''' フォームロード
    ''' </summary>
    Private Sub LAX010F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        log(logLevel.logDBG, "LAX010F010_Load", "フォームロード START")
        Try

            ' 二重起動チェック処理
            If setStartStatus(False) = False Then
                ' The check failed, so pbExclusive stays False and FormClosing leaves the start
                ' status untouched.
                Call setCloseFlg()
                Me.Close()
                Exit Sub
            End If

            ' 排他フラグ有効
            pbExclusive = True

        Catch oExcept As Exception
            ErrorProc(oExcept, True)
            ' After the error is reported, a load failure closes the form.
            Call EndProc()
        End Try
    End Sub

    ''' <summary>
    ''' フォームクローズ
    ''' </summary>
    Private Sub LAX010F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log(logLevel.logDBG, "LAX010F010_FormClosing", "フォームクローズ START")
        Try
            ' A form rejected by the launch check must not delete the start status.
            If pbExclusive Then
                ' 起動フラグ削除
                Call delStartStatus()
            End If

        Catch oExcept As Exception
            ErrorProc(oExcept, True)
        End Try
    End Sub

    ''' <summary>
    ''' 貸出履歴削除ボタンクリック
    ''' </summary>
    Private Sub btn001LAX010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn001LAX010F010.Click
        log(logLevel.logDBG, "btn001LAX010F010_Click", "貸出履歴削除ボタンクリック START")
        Dim FormObj As LAX020F010 = Nothing
        Try
            ' The Finally block restores the cursor even when nextForm throws.
            Me.Cursor = Cursors.WaitCursor
            FormObj = New LAX020F010
            nextForm(FormObj)

        Catch oExcept As Exception
            ErrorProc(oExcept, True)
        Finally
            FormObj = Nothing
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' 終了クリック
    ''' </summary>
    Private Sub btn004LAX000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn004LAX000F010.Click
        log(logLevel.logDBG, "btn004LAX000F010_Click", "閉じるボタンクリック START")
        Try
            ' 終了処理
            EndProc()
        Catch oExcept As Exception
            ErrorProc(oExcept, True)
        End Try
    End Sub

#End Region

#Region "終了処理"

    ''' <summary>
    ''' 終了処理
    ''' </summary>
    Private Sub EndProc()
        log(logLevel.logDBG, "EndProc", "終了処理 START")

        Try
            Me.Close()
        Catch oExcept As Exception
            ' Rethrows so that callers such as the close button and F12KeyProc handle the error.
            Throw
        End Try

    End Sub

#End Region

#Region "EndProcを呼ぶもの"

    ''' <summary>
    ''' F12キークリック処理
    ''' </summary>
    Public Overrides Function F12KeyProc() As Boolean
        log(logLevel.logDBG, "F12KeyProc", "F12キークリック START")
        Try
            ' Closes the form first, then returns the base class result.
            Call EndProc()
            ' Baseにも処理を促す
            Return MyBase.F12KeyProc()
        Catch oExcept As Exception
            Throw
        End Try
    End Function

#End Region

End Class

' Supplies a common header-and-button form shell whose SelProc and UpdProc are empty here and are
' filled in by derived forms that override them. The execute button and F7 both route to UpdProc.
' The close button and F12 both route to EndProc, which turns off auto-validation and closes the
' form. The key paths do nothing when the matching button is hidden or disabled. FormClosingProc
' and CancelProc hand control back to the owner form, used as a frmBase, by setting its close or
' cancel flag, and CancelProc also sets this form's cancelFlg.
Imports XCM

Public Class MAX000F010

    Protected Const CST_RUNPROC_NAME As String = "RunProc"

    ''' <summary>共通処理【XCM020F010】</summary>
    Protected Const CST_XCM020F010_CD As String = "XCM020F010"

    'ヘッダのフォームの表題
    Private _Title As String = "処 理 名 称"

    'キャンセルフラグ
    Protected cancelFlg As Boolean = False

#Region "プロパティ"

    ''' <summary>
    ''' ヘッダーのタイトルを設定します。
    ''' </summary>
    ''' <value>処理名称</value>
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.Description("ヘッダーのタイトルを設定します。")> _
    <System.ComponentModel.DefaultValue("処理名称")> _
    <System.ComponentModel.Category("病歴大将")> _
    Public Property Title() As String
        Get
            Return _Title
        End Get
        Set(ByVal value As String)
            ' An empty or Nothing title falls back to "処理名称".
            If String.IsNullOrEmpty(value) Then
                value = "処理名称"
            End If
            _Title = value
            Me.lbl002MAX000F010.Text = _Title
            Me.lbl002MAX000F010.Invalidate()
            ' The picture box takes the label's size as read after the new text is assigned, then
            ' sits 3 pixels right and down of it; a label at (10,5) puts the picture at (13,8).
            Me.pct003MAX000F010.Height = Me.lbl002MAX000F010.Height
            Me.pct003MAX000F010.Width = Me.lbl002MAX000F010.Width
            Me.pct003MAX000F010.Location = New Point(Me.lbl002MAX000F010.Location.X + 3, Me.lbl002MAX000F010.Location.Y + 3)
            Me.pct003MAX000F010.Invalidate()
        End Set
    End Property
#End Region

#Region "イベント処理"

    ''' <summary>
    ''' フォームクローズイベント
    ''' </summary>
    ''' <remarks>フォーム終了時に行う処理を記述します。
    ''' 変数の開放などを行います。
    ''' 通常フォームが閉じられると、フォームで宣言しているすべての変数も開放されます。
    ''' もし、フォームが大きなサイズのオブジェクらをコレクションで保持しているような場合は
    ''' このフォームクローズイベントで開放します。</remarks>
    Private Sub MAX000F010_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Call Me.log(XCM.clsSysMst.logLevel.logNML, "MAX000F010_FormClosing", "フォームクローズ START")

        ' The Try block is empty, so closing only logs and clears _Title in Finally; Title returns
        ' Nothing after this until it is set again.
        Try

        Catch ex As Exception
            Call Me.ErrorProc(ex, True)

        Finally

            '処理名
            _Title = Nothing

        End Try

    End Sub

    ''' <summary>閉じるボタン押下</summary>
    ''' <remarks>クリックされた時に行う処理を記述します。</remarks>
    Private Sub btn004MAX000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn004MAX000F010.Click
        log(clsSysMst.logLevel.logNML, "btn004MAX000F010_Click", "閉じるボタンクリックイベント START")
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Validation is disabled first so a control that fails validation cannot cancel the
            ' close that EndProc starts.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            EndProc()
        Catch ex As Exception
            Call Me.ErrorProc(ex, True)
        Finally
            ' Resetting in Finally restores the cursor even when EndProc throws and ErrorProc
            ' handles it.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>実行ボタン押下</summary>
    ''' <remarks>クリックされた時に行う処理を記述します。</remarks>
    Protected Overridable Sub btn005MAX000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn005MAX000F010.Click
        log(clsSysMst.logLevel.logNML, "btn005MAX000F010_Click", "実行ボタンクリックイベント START")
        Try
            ' UpdProc does nothing unless a derived form overrides it.
            Me.Cursor = Cursors.WaitCursor
            'UPDプロセス
            UpdProc()
        Catch ex As Exception
            Call Me.ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "基本処理"

    ''' <summary>検索処理</summary>
    ''' <remarks>SQLのSELECTを行う処理を記述します。
    ''' 下位クラスでの実装は任意とします。</remarks>
    Protected Overridable Sub SelProc()

    End Sub

    ''' <summary>更新処理</summary>
    ''' <remarks>SQLのUPDATE、INSERT、DELETE処理を記述します。
    ''' 下位クラスでの実装は任意とします。</remarks>
    Protected Overridable Sub UpdProc()

    End Sub

    ''' <summary>終了処理</summary>
    ''' <remarks>このフォームを閉じる処理を記述します。
    ''' 下位クラスでのオーバーライドは任意とします。</remarks>
    Protected Overridable Sub EndProc()

        log(clsSysMst.logLevel.logDBG, "EndProc", "終了処理 START")
        Try

            ' EndProc repeats the disable so the F12 and CancelProc paths, which skip the click
            ' handler, also close without validation blocking them.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Close()

        Catch ex As Exception
            ' Errors go back to the caller; the click handlers report them through ErrorProc,
            ' while the key procedures rethrow them again.
            Throw
        End Try

    End Sub

    ''' <summary>呼出元画面へ遷移する</summary>
    ''' <remarks>呼出元画面へ遷移した旨を示すフラグを設定し、
    ''' 呼出元画面へ遷移する</remarks>
    Protected Sub FormClosingProc(Optional repaint As Boolean = False)

        log(clsSysMst.logLevel.logDBG, "FormClosingProc", "呼出元画面へ遷移")

        Dim parentForm As frmBase

        Try

            ' With no owner nothing happens. Otherwise the owner is assigned to a frmBase
            ' variable, gets its close flag set and is selected, and only then is backForm called
            ' with the repaint argument.
            If Not Me.Owner Is Nothing Then
                parentForm = Me.Owner
                parentForm.setCloseFlg()
                parentForm.Select()
                parentForm.backForm(repaint)
            End If

        Catch ex As Exception
            Throw
        Finally
            parentForm = Nothing
        End Try

    End Sub

    ''' <summary>画面開設を中止する</summary>
    ''' <remarks>子画面を開設するときに呼べば使用する</remarks>
    Protected Sub CancelProc()

        log(clsSysMst.logLevel.logDBG, "CancelProc", "画面開設中止 Start")

        Try

            ' The local flag is set before the owner is touched, so it stays True even if
            ' notifying the owner throws.
            cancelFlg = True

            '自画面をOpen処理をした親画面のメソッドを呼び出し親画面のキャンセルフラグをON
            If Not Me.Owner Is Nothing Then
                DirectCast(Me.Owner, frmBase).setCancelFlg(True)
            End If

        Catch ex As Exception

            Throw

        Finally
            ' Running EndProc in Finally closes this form whether or not the owner notification
            ' succeeded.
            Me.EndProc()

        End Try

    End Sub

#End Region

#Region " キー操作イベントログ出力 "
#Region " フォームオーバーライド用  キー操作イベント100-199 "

#Region " 検索系 "
    ''' <summary>Ｆ７キー押下</summary>
    Public Overrides Function F7KeyProc() As Boolean

        log(clsSysMst.logLevel.logNML, "F7KeyProc", "Ｆ７キー押下 Start")

        Try

            Me.Cursor = Cursors.WaitCursor

            ' A hidden or disabled execute button blocks F7 the same way it blocks a click. True
            ' is returned in both cases, so the result does not show whether UpdProc ran.
            If btn005MAX000F010.Visible = False _
            OrElse btn005MAX000F010.Enabled = False _
                Then Return True

            UpdProc()
            Return True
        Catch ex As Exception
            Throw
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function
#End Region

#Region " キー変更 "
    ''' <summary>Ｆ１２キー押下</summary>
    Public Overrides Function F12KeyProc() As Boolean

        log(clsSysMst.logLevel.logNML, "F12KeyProc", "Ｆ１２キー押下 Start")

        Try

            Me.Cursor = Cursors.WaitCursor

            ' F12 follows the close button's visibility and enabled state, returning True without
            ' closing when the button is unavailable.
            If btn004MAX000F010.Visible = False _
            OrElse btn004MAX000F010.Enabled = False _
                Then Return True

            EndProc()

            Return True
        Catch ex As Exception
            Throw
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function
#End Region

#End Region

#End Region

End Class

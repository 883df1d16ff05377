''' <summary>
''' マスタ保守画面の共通ヘッダー（タイトル、ﾌﾟﾚﾋﾞｭｰ・印刷・保存(F7)・削除(F5)・閉じる(F12) のボタン）。
''' 保存・削除のボタンは F7KeyProc・F5KeyProc を呼びます。派生画面でオーバーライドしてください。
''' </summary>
Public Class XMS000F010

#Region "変数"
    ''' <summary>
    ''' DefaultValue 属性と同じ値にしておくこと（デザイナが既定値を変更とみなさないように）
    ''' </summary>
    Private _title As String = "処理名称"
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' ヘッダー位置のタイトル部分表示内容
    ''' </summary>
    <System.ComponentModel.Category("カスタムプロパティ")> _
    <System.ComponentModel.DefaultValue("処理名称")> _
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.Description("ヘッダー部のタイトルを設定します。")> _
    Public Property Title() As String
        Get
            ' Starts as "処理名称", and Set never stores an empty value, so this is never empty.
            Return _title
        End Get
        Set(ByVal Value As String)
            ' An empty or Nothing title falls back to the default. The label is never blank, and
            ' the value matches the DefaultValue attribute.
            If String.IsNullOrEmpty(Value) Then Value = "処理名称"
            _title = Value
            Me.lbl002XMS000F010.Text = _title
            'タイトルの影をタイトルと同じ大きさにし、右下に3ドットずらす
            Me.pct003XMS000F010.Size = Me.lbl002XMS000F010.Size
            Me.pct003XMS000F010.Location = New System.Drawing.Point(Me.lbl002XMS000F010.Location.X + 3, Me.lbl002XMS000F010.Location.Y + 3)
            ' Both controls are invalidated so that the new text and the moved shadow are redrawn
            ' together.
            Me.lbl002XMS000F010.Invalidate()
            Me.pct003XMS000F010.Invalidate()
        End Set
    End Property
#End Region

#Region "イベント"
    ''' <summary>
    ''' 保存(F7)ボタンクリック
    ''' </summary>
    Private Sub btn006XMS000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn006XMS000F010.Click
        log(clsSysMst.logLevel.logNML, "btn006XMS000F010_Click", "保存ボタンクリック START")
        Try
            ' The overridable F7KeyProc does the real work (XMS000F020 overrides it). Any
            ' exception goes to ErrorProc instead of leaving the event handler.
            F7KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 削除(F5)ボタンクリック
    ''' </summary>
    Private Sub btn007XMS000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn007XMS000F010.Click
        log(clsSysMst.logLevel.logNML, "btn007XMS000F010_Click", "削除ボタンクリック START")
        Try
            ' Delete goes through F5KeyProc, the same path as the function key, so button and key
            ' behave alike.
            F5KeyProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 閉じる(F12)ボタンクリック
    ''' </summary>
    Private Sub btn008XMS000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn008XMS000F010.Click
        log(clsSysMst.logLevel.logNML, "btn008XMS000F010_Click", "閉じるボタンクリック START")
        Try
            ' EndProc is overridable, so a derived screen's override runs here too.
            EndProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region

#Region "処理"
    ''' <summary>
    ''' 終了処理（派生画面で戻り値を設定してから MyBase.EndProc を呼びます）
    ''' </summary>
    Public Overridable Sub EndProc()
        log(clsSysMst.logLevel.logDBG, "EndProc", "終了処理 START")
        'フォーカス移動による入力チェック動作無効化
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Close()
    End Sub

    ''' <summary>
    ''' 画面開設中止処理（呼出し元の nextForm は False を返します）
    ''' </summary>
    Protected Sub CancelProc()
        log(clsSysMst.logLevel.logDBG, "CancelProc", "画面開設中止 START")
        Try
            ' Only an Owner that is a frmBase gets the cancel flag. With any other owner the
            ' screen simply closes.
            If TypeOf Me.Owner Is frmBase Then
                DirectCast(Me.Owner, frmBase).setCancelFlg(True)
            End If
        Finally
            ' Finally closes the screen even when setCancelFlg throws.
            EndProc()
        End Try
    End Sub

    ''' <summary>
    ''' Ｆ１２キー：閉じる
    ''' </summary>
    Public Overrides Function F12KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F12KeyProc", "Ｆ１２キー押下 START")
        ' Closing from F12 uses the same EndProc path as the close button.
        EndProc()
        Return True
    End Function
#End Region

End Class

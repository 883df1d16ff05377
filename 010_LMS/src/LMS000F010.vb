' A base report screen: on load it creates the SP communication object, and its preview and print
' buttons both pass the report ID held in pRepId to printProc, which runs it through
' clsReportMastFunc. Every shown close path (the close button, the F12 key and CancelProc) ends in
' EndProc, and AutoValidate is disabled before Me.Close so that validation on the focused control
' cannot hold the form open. CancelProc first sets the cancel flag on the owner form, and
' FormClosing then returns focus to the owner and drops the communication object. Derived forms
' can override printProc and EndProc and set Title, which keeps a picture box aligned with the
' title label.
Imports XCM
Imports XSP

Partial Public Class LMS000F010
    Inherits frmBase

#Region "定数"
    Private Const WM_KEYDOWN As Integer = &H100
    Public Const INSERT_UPDATE_FLG As Integer = 0
    Public Const DELETE_FLG As Integer = 1
#End Region

#Region "フィールド"
    ''' <summary>
    ''' Starts with the same text as the DefaultValue attribute and the setter's fallback, so an
    ''' unset title and an empty one show the same caption.
    ''' </summary>
    Private _title As String = "処理名称"
    'SP通信制御クラス
    Protected cliCom As clsCom = Nothing
    'レポートマスタ対象のID
    Protected pRepId As clsReportMastFunc.Enum_ReportId
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' ヘッダー位置のタイトル部分表示内容
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Category("カスタムプロパティ")> _
    <System.ComponentModel.DefaultValue("処理名称")> _
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.Description("ヘッダー部のタイトルを設定します。")> _
    Public Property Title() As String
        Get
            Return _title
        End Get
        Set(ByVal Value As String)
            ' An empty string or Nothing falls back to the default title.
            If String.IsNullOrEmpty(Value) Then Value = "処理名称"
            _title = Value
            ' The picture box size is read from the label after the new text is assigned, so it
            ' follows whatever size the label has at that point.
            Me.lbl002LMS000F010.Text = _title
            'Labelに対してInvalidateを呼び出す。
            Me.lbl002LMS000F010.Invalidate()
            'PictureBoxをLabelと同じ大きさにする。
            Me.pct003LMS000F010.Height = Me.lbl002LMS000F010.Height
            ' Together with the location set next, the picture box covers the label's size shifted
            ' 3 pixels right and down. For example, a label at (10, 20) places the picture box at
            ' (13, 23).
            Me.pct003LMS000F010.Width = Me.lbl002LMS000F010.Width
            'PictureBoxをLabelの場所にする
            Me.pct003LMS000F010.Location = New System.Drawing.Point(Me.lbl002LMS000F010.Location.X + 3, Me.lbl002LMS000F010.Location.Y + 3)
            'PictureBoxに対してInvalidateを呼び出す。
            Me.pct003LMS000F010.Invalidate()
        End Set
    End Property
#End Region

#Region "イベント"
    ''' <summary>
    ''' フォームクローズイベント：フォームの終了処理を行う
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LMS000F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'ログ出力
        Call log(clsSysMst.logLevel.logNML, "LMS000F010_FormClosing", "フォームクローズ START")
        ' Any error while selecting the owner is swallowed so that closing goes on, and the
        ' Finally block clears cliCom in every case.
        Try
            'Handles句の指定は触らない事。
            'このフォームを呼び出したフォームのフォーカス設定を行う
            If Not Me.Owner Is Nothing Then
                Me.Owner.Select()
            End If
        Catch ex As Exception
        Finally
            cliCom = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' フォームロードイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LMS000F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' In the designer the load handler stops here, so no communication object is created and
        ' nothing is logged.
        If Me.DesignMode Then
            Exit Sub
        End If
        'ログ出力
        Call log(clsSysMst.logLevel.logNML, "LMS000F010_Load", "画面ロード時 Start")
        Try
            'SP通信制御クラスのインスタンス化
            cliCom = New clsCom()
        Catch ex As Exception
            ' A failed load reports the error and then goes through CancelProc. That marks the
            ' owner as cancelled and closes this form, so the screen never stays open without
            ' cliCom.
            Call ErrorProc(ex, True)
            '画面開設中止
            CancelProc()
        End Try
    End Sub

    ''' <summary>
    ''' 【F12】押下時処理
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub btn008LMS000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn008LMS000F010.Click
        'ログ出力
        Call log(clsSysMst.logLevel.logNML, "btn008LMS000F010_Click", "閉じるボタンクリック Start")
        Try
            'フォーカス移動による入力チェック動作無効化
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            '終了処理
            EndProc()
        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 「プレビュー」ボタン押下時処理
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub btn004LMS000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn004LMS000F010.Click
        ' No code in this class assigns pRepId, so unless something sets it, preview and print run
        ' with the enum's default value.
        Call log(clsSysMst.logLevel.logNML, "btn004LMS000F010_Click", "ﾌﾟﾚﾋﾞｭｰボタンクリック START")
        Try
            'プレビュー処理を行う
            printProc(pRepId, False)
        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 「印刷(&P)」ボタン押下時処理
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub btn005LMS000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn005LMS000F010.Click
        Call log(clsSysMst.logLevel.logNML, "btn005LMS000F010_Click", "印刷ボタンクリック START")
        Try
            '印刷処理を行う
            printProc(pRepId, True)
        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 終了処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub EndProc()
        ' Me.Close raises FormClosing, so focus returns to the owner and cliCom is released as
        ' part of this call.
        Call log(clsSysMst.logLevel.logDBG, "EndProc", "終了処理 START")
        Try
            'フォーカス移動による入力チェック動作無効化
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            '画面終了
            Me.Close()
        Catch ex As Exception
            ' The error is rethrown unchanged, so the caller's Catch block (for example the click
            ' handler's ErrorProc) reports it.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 画面開設中止処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub CancelProc()
        Call log(clsSysMst.logLevel.logDBG, "CancelProc", "画面開設中止 Start")
        Try
            If Not Me.Owner Is Nothing Then
                ' DirectCast throws if the owner is not a frmBase. The Catch block rethrows that
                ' error, but the Finally block still runs EndProc first, so the form closes either
                ' way.
                DirectCast(Me.Owner, frmBase).setCancelFlg(True)
            End If
        Catch ex As Exception
            Throw
        Finally
            '次の処理へ
            Call EndProc()
        End Try
    End Sub

    ''' <summary>
    ''' 印刷・プレビュー処理
    ''' </summary>
    ''' <param name="prRepid">レポートID</param>
    ''' <param name="prPrintFlg">印刷フラグ　true:印刷　false:プレビュー</param>
    ''' <returns>true:正常　false:異常</returns>
    ''' <remarks></remarks>
    Protected Overridable Function printProc(ByVal prRepid As clsReportMastFunc.Enum_ReportId, ByVal prPrintFlg As Boolean) As Boolean

        Call log(clsSysMst.logLevel.logDBG, "printProc", "印刷・プレビュー処理 START")
        Try
            'レポートID未設定の場合用
            If IsNothing(prRepid) Then
                Return False
            End If
            ' Using disposes the report object even when the method returns early with False.
            Using sysfunc As New clsReportMastFunc(Me, prRepid, Me.Name, prPrintFlg)
                ' A failure from exeReport comes back as False rather than an exception. The shown
                ' button handlers ignore the return value.
                If Not sysfunc.exeReport() Then
                    Return False
                End If
            End Using

            'プレビュー処理正常
            Return True
        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' F12キー押下処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Function F12KeyProc() As Boolean
        'ログ出力
        Call log(clsSysMst.logLevel.logNML, "F12KeyProc", "F12キークリック START")

        Try
            'フォーカス移動による入力チェック動作無効化
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            ' EndProc closes the form, and True is then returned to the frmBase key handling,
            ' meaning F12 was dealt with here.
            EndProc()
            Return True
        Catch ex As Exception
            Throw
        End Try

    End Function
#End Region

End Class 'LMS000F010

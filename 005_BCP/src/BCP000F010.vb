''' <summary>
''' Base form for screens with a header title and a close path. Setting Title writes the text to the
''' header label and fits a shadow box behind it. The end button and F12 both reach EndProc, which
''' turns off auto-validation and then closes the form; EndProc is Overridable. CancelProc marks
''' this form as cancelled, and the owner too when the owner is a frmBase, then closes through
''' EndProc. Closing the form releases the title.
''' </summary>
Public Class BCP000F010

    'ヘッダのフォームの表題
    Private _Title As String = "処理名称"

    'キャンセルフラグ（画面の開設を中止した）
    Protected cancelFlg As Boolean = False

#Region "プロパティ"

    ''' <summary>
    ''' ヘッダーのタイトルを設定します。
    ''' </summary>
    <System.ComponentModel.DefaultValue("処理名称")> _
    <System.ComponentModel.Category("病歴大将")> _
    <System.ComponentModel.Browsable(True)> _
    <System.ComponentModel.Description("ヘッダーのタイトルを設定します。")> _
    Public Property Title() As String
        Get
            Return _Title
        End Get
        Set(ByVal Value As String)
            ' Null or empty falls back to the default caption, so the header never shows blank.
            If String.IsNullOrEmpty(Value) Then
                Value = "処理名称"
            End If
            _Title = Value
            Me.lbl002BCP000F010.Text = _Title
            Me.lbl002BCP000F010.Invalidate()
            ' The black shadow box takes the auto-sized label's size, 3 px right and down.
            Me.pct003BCP000F010.Height = Me.lbl002BCP000F010.Height
            Me.pct003BCP000F010.Width = Me.lbl002BCP000F010.Width
            Me.pct003BCP000F010.Location = _
            New System.Drawing.Point( _
                Me.lbl002BCP000F010.Location.X + 3, _
                Me.lbl002BCP000F010.Location.Y + 3)
            Me.pct003BCP000F010.Invalidate()
        End Set
    End Property

#End Region

#Region "イベント処理"

    Private Sub BCP000F010_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log(XCM.clsSysMst.logLevel.logNML, "BCP000F010_FormClosing", "フォームクローズ START")

        Try

        Catch ex As Exception
            '例外処理
            ErrorProc(ex, True)

        Finally
            'フォーム変数解放
            _Title = Nothing

        End Try

    End Sub

    ''' <summary>終了ボタン押下</summary>
    Private Sub btn004BCP000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn004BCP000F010.Click
        log(XCM.clsSysMst.logLevel.logNML, "btn004BCP000F010_Click", "終了ボタンクリックイベント START")
        Try
            ' The cursor goes back to default in Finally, so an error in EndProc does not leave
            ' the wait cursor showing.
            Me.Cursor = Cursors.WaitCursor
            EndProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "基本処理"

    ''' <summary>終了処理</summary>
    ''' <remarks>このフォームを閉じます。入力中の項目の検証で閉じられなくならないようにします。</remarks>
    Protected Overridable Sub EndProc()

        log(XCM.clsSysMst.logLevel.logDBG, "EndProc", "終了処理 START")
        Try

            ' AutoValidate is not restored afterwards, so if a FormClosing handler cancels the
            ' close, the form stays open with validation still disabled.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Close()

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>画面開設を中止する</summary>
    ''' <remarks>呼出元画面のキャンセルフラグを立て、このフォームを閉じます。</remarks>
    Protected Sub CancelProc()

        log(XCM.clsSysMst.logLevel.logDBG, "CancelProc", "画面開設中止 START")

        Try

            ' The local flag is set first, so it is on even if updating the owner fails.
            cancelFlg = True

            '自画面をOpen処理をした親画面のキャンセルフラグをON
            If TypeOf Me.Owner Is XCM.frmBase Then
                DirectCast(Me.Owner, XCM.frmBase).setCancelFlg(True)
            End If

        Catch ex As Exception
            Throw

        Finally
            ' EndProc runs in Finally, so the form closes even when setting the owner's flag
            ' throws; the exception then goes on to the caller.
            Me.EndProc()

        End Try

    End Sub

#End Region

#Region "キー操作"

    ''' <summary>Ｆ１２キー押下（終了）</summary>
    Public Overrides Function F12KeyProc() As Boolean

        log(XCM.clsSysMst.logLevel.logNML, "F12KeyProc", "Ｆ１２キー押下 START")

        Try
            Me.Cursor = Cursors.WaitCursor

            ' The key follows the end button, so F12 does nothing while it is hidden or disabled.
            If btn004BCP000F010.Visible = False _
            OrElse btn004BCP000F010.Enabled = False _
                Then Return True

            EndProc()
            ' True is returned both after closing and when F12 does nothing because the button is
            ' hidden or disabled.
            Return True
        Catch ex As Exception
            Throw
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

#End Region

End Class

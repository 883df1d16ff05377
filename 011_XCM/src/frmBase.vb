''' <summary>
''' 全画面の基底フォーム。
''' メニューからの起動（setParam と終了時のコールバック）、ログ・エラー・メッセージ表示、入力エラー一覧、
''' ステータスバー、子画面の表示と戻り（nextForm → 子画面 → backForm → rcvData）、
''' ファンクションキーの振分け（ProcessCmdKey → F1KeyProc … F12KeyProc 等）、
''' 起動状況（XTI_STARTSTATUS）と前回入力値（XTI_LASTVALUE）を受け持ちます。
''' </summary>
Public Class frmBase

#Region "列挙"
    ''' <summary>
    ''' 子画面が呼出し元へ返す処理結果（backForm → rcvData）
    ''' </summary>
    Public Enum Enum_FormReturn
        ''' <summary>
        ''' CANCEL is 0, so a default-valued Enum_FormReturn reads as a cancel. The values 4 and 5
        ''' are not defined.
        ''' </summary>
        CANCEL = 0              '取り消した（既定値）
        OK = 1                  '確定・実行した
        DELETE = 2              '削除した
        CLOSE = 3               '閉じた・終了した
        UPDATE = 6              '更新した
        BACK = 7                'データを持って戻る
        [ERROR] = 8             'エラーで終了した
        RETRY = 9               '再入力する
        NONE = 10               '戻り値なし
        SUCCESS_NO_RET = 11     '正常終了（戻り値なし）
    End Enum

    ''' <summary>
    ''' ステータスバーのメッセージに付ける表示
    ''' </summary>
    Public Enum Enum_MsgIcon
        None = 0                'なし
        Information = 1         '情報アイコン
        ''' <summary>
        ''' ProgressBar sits apart from the other values. showMsgBar treats it as "show the progress
        ''' bar and no image".
        ''' </summary>
        ProgressBar = 999       '処理中表示
    End Enum
#End Region

#Region "定数"
    ''' <summary>
    ''' WM_SYSKEYDOWN is checked as well because Windows sends F10 and Alt combinations as system
    ''' key-down messages. Without it, F10 would never reach F10KeyProc.
    ''' </summary>
    Private Const WM_KEYDOWN As Integer = &H100
    Private Const WM_SYSKEYDOWN As Integer = &H104

    'エラーメッセージ（処理中にエラーが発生しました）
    Private Const CST_MSG_ERROR As String = "S0001"
    '起動できない理由のメッセージ（{0}ため、{1}できません）
    Private Const CST_MSG_STARTSTATUS As String = "E0003"
#End Region

#Region "メンバ変数"
    'メニューから渡される情報
    Private _logPtr As [Delegate] = Nothing         'ログ書込み用デリゲート
    ''' <summary>
    ''' The callback is called at most once, from OnFormClosed, which clears this field before
    ''' invoking it.
    ''' </summary>
    Private _closePtr As [Delegate] = Nothing       '画面終了時のコールバック
    ''' <summary>
    ''' _rowID and _colID are sent back only when the close callback takes more than one parameter.
    ''' </summary>
    Private _rowID As Integer = -1                  '業務ボタンの行
    Private _colID As Integer = 0                   '業務ボタンの列
    Private _grpName As String = Nothing            'グループ名
    Private _fncName As String = Nothing            '機能名
    Private _prdNo As Integer = 0                   '製品NO
    Private _prdName As String = Nothing            '製品名

    'ログのアセンブリ名
    Private _asmName As String = Nothing

    'キャンセルフラグ（子画面の表示を取り止めた）
    Private _cancelFlg As Boolean = False
    'クローズフラグ（画面を閉じる処理に入った）
    Private _closeFlg As Boolean = False

    'nextForm で表示中の子画面
    Private _childForms As New List(Of Form)
    '子画面を表示する前のアクティブコントロール
    Private _lastActiveCtl As Control = Nothing

    '入力エラー一覧
    Private _errList As New List(Of datErrList)

    '起動状況に自画面の行を登録済み
    Private _startStatusFlg As Boolean = False
    '起動状況を登録しているプロセス内の画面
    Private Shared _startForms As New List(Of frmBase)
    ''' <summary>
    ''' _lockObj guards the shared _startForms list, which every frmBase in the process reads and
    ''' changes.
    ''' </summary>
    Private Shared ReadOnly _lockObj As New Object
#End Region

#Region "データクラス"
    ''' <summary>
    ''' 起動状況（XTI_STARTSTATUS）の1行
    ''' </summary>
    Friend NotInheritable Class datStartStatus
        ''' <summary>
        ''' The field names match the columns that getStartStatus selects and maps into this type
        ''' through execQuery.
        ''' </summary>
        Public HOST_NM As String = Nothing
        Public FNC_CD As String = Nothing
        Public USER_CD As String = Nothing
        Public PATIENT_NO As String = Nothing
    End Class

    ''' <summary>
    ''' 前回入力値（XTI_LASTVALUE）の1行
    ''' </summary>
    Friend NotInheritable Class datLastValue
        ''' <summary>
        ''' The field names match the two columns that LoadLastValue selects and maps into this
        ''' type.
        ''' </summary>
        Public CTRL_NM As String = Nothing
        Public CTRL_VAL As String = Nothing
    End Class
#End Region

#Region "コンストラクタ"
    Public Sub New()
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()
    End Sub
#End Region

#Region "ロード"
    ''' <summary>
    ''' 一覧のチェックボックス列を TrueValue／FalseValue で扱うようにし、ボタンの見出しが描かれるようにしてから、派生画面の Load に進みます。
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' This runs before MyBase.OnLoad, so the derived form's Load handlers already see the
        ' prepared grids and adjusted controls.
        BT_DataGridView.setCheckBoxValue(Me)
        ' Type.GetType("Mono.Runtime") finds that type only when the process runs on Mono, so the
        ' drawing adjustments are skipped on .NET Framework.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            setMonoDrawing(Me)
        End If
        MyBase.OnLoad(e)
    End Sub

    ''' <summary>
    ''' Mono が描かない文字を描かせます。
    ''' ボタンは文字の高さが枠の内側（上下 4 ずつを除く）に収まらないと見出しを描かないので、1 行の見出しがそうなるボタンは
    ''' 収まる大きさの同じ書体にします。右寄せの NumericUpDown は値を描かないので左寄せにします。
    ''' </summary>
    Private Shared Sub setMonoDrawing(ByVal parent As Control)
        For Each ctl As Control In parent.Controls
            ' Buttons whose caption contains a line feed keep their font. Only single-line
            ' captions are shrunk.
            If TypeOf ctl Is Button AndAlso Not ctl.Text.Contains(vbLf) Then
                Dim size As Single = ctl.Font.SizeInPoints
                ' The allowed text height is the button height minus 9. For example, a button 23
                ' high allows a font height of 14 at most. Each pass lowers the size by 0.75 pt.
                ' The loop also stops once the size is 6 pt or less, even if the text is still too
                ' tall: starting from 9 pt it goes 8.25, 7.5, 6.75, 6.0 and then stops.
                Do While ctl.Font.Height > ctl.Height - 9 AndAlso size > 6
                    size -= 0.75F
                    ' The new Font keeps the family, style and character set, so only the size
                    ' changes.
                    ctl.Font = New Font(ctl.Font.FontFamily, size, ctl.Font.Style, GraphicsUnit.Point, ctl.Font.GdiCharSet)
                Loop
            ElseIf TypeOf ctl Is NumericUpDown AndAlso CType(ctl, NumericUpDown).TextAlign = HorizontalAlignment.Right Then
                CType(ctl, NumericUpDown).TextAlign = HorizontalAlignment.Left
            End If
            ' The recursion runs for every control, not just containers, so buttons and
            ' NumericUpDowns inside panels, tab pages and user controls are adjusted too.
            setMonoDrawing(ctl)
        Next
    End Sub
#End Region

#Region "メニューからの起動"
    ''' <summary>
    ''' メニュー（clsMenuCtrl.displayPG）から起動時の情報を受け取ります。
    ''' </summary>
    ''' <param name="logPtr">ログ書込み用デリゲート</param>
    ''' <param name="closePtr">画面終了時のコールバック（(行, 列) または (画面ID)）</param>
    ''' <param name="rowID">業務ボタンの行（特別業務は -1）</param>
    ''' <param name="colID">業務ボタンの列</param>
    ''' <param name="grpName">グループ名</param>
    ''' <param name="fncName">機能名</param>
    ''' <param name="prdNo">製品NO</param>
    ''' <param name="prdName">製品名</param>
    Public Sub setParam(ByVal logPtr As [Delegate], ByVal closePtr As [Delegate],
                        ByVal rowID As Integer, ByVal colID As Integer,
                        ByVal grpName As String, ByVal fncName As String,
                        ByVal prdNo As Integer, ByVal prdName As String)
        _logPtr = logPtr
        _closePtr = closePtr
        _rowID = rowID
        _colID = colID
        _grpName = grpName
        _fncName = fncName
        _prdNo = prdNo
        _prdName = prdName
        ' This is logged after the fields are stored, so the entry already goes through the menu's
        ' delegate and carries the group and function names.
        log(clsSysMst.logLevel.logDBG, "setParam", "起動パラメータ設定（" & grpName & "／" & fncName & "）")
    End Sub

    ''' <summary>
    ''' 子画面に呼出し元のログ出力先と機能の情報を引き継ぎます（終了時のコールバックは引き継ぎません）。
    ''' </summary>
    Private Sub inheritParam(ByVal parent As frmBase)
        ' _closePtr, _rowID and _colID stay at their defaults in the child. Closing a child
        ' therefore never notifies the menu, while its logs and start-status row still carry the
        ' parent's function name and product.
        _logPtr = parent._logPtr
        _grpName = parent._grpName
        _fncName = parent._fncName
        _prdNo = parent._prdNo
        _prdName = parent._prdName
    End Sub

    ''' <summary>
    ''' 画面を閉じた後、メニューのコールバックを呼び、起動状況が残っていれば削除します。
    ''' </summary>
    Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
        ' The base call runs first, so FormClosed handlers (including the owner's
        ' childForm_FormClosed) fire before the start-status row is deleted and the menu is
        ' notified.
        MyBase.OnFormClosed(e)
        ' The two steps have separate Try blocks. A failure while deleting the start-status row is
        ' only logged, without a message box, and the menu callback still runs.
        Try
            If _startStatusFlg Then
                delStartStatus()
            End If
        Catch ex As Exception
            ErrorProc(ex, False)
        End Try
        Try
            If _closePtr IsNot Nothing Then
                ' The field is cleared before the invocation, so a repeated close notification
                ' cannot call the menu twice.
                Dim ptr As [Delegate] = _closePtr
                _closePtr = Nothing
                ' The delegate's parameter count chooses the notification form. A one-parameter
                ' delegate gets the form's type name (GetType().Name, not Me.Name); any other
                ' delegate gets the button row and column.
                If ptr.Method.GetParameters().Length = 1 Then
                    '特別業務：画面IDで通知
                    ptr.DynamicInvoke(Me.GetType().Name)
                Else
                    '業務ボタン：ボタンの行と列で通知
                    ptr.DynamicInvoke(_rowID, _colID)
                End If
            End If
        Catch ex As Exception
            ErrorProc(ex, False)
        End Try
    End Sub
#End Region

#Region "ログ・エラー・メッセージ"
    ''' <summary>
    ''' ログを書き込みます（アセンブリ名、クラス名、機能名を付けます）。
    ''' </summary>
    ''' <param name="level">ログレベル</param>
    ''' <param name="methodName">メソッド名</param>
    ''' <param name="message">メッセージ</param>
    Public Sub log(ByVal level As clsSysMst.logLevel, ByVal methodName As String, ByVal message As String)
        Try
            ' The assembly name is looked up once and cached for later log calls.
            If _asmName Is Nothing Then
                _asmName = Me.GetType().Assembly.GetName().Name
            End If
            ' Without a menu delegate (setParam never called and none inherited), the same seven
            ' values go straight to clsSysMst.logEx.
            If _logPtr IsNot Nothing Then
                ' The delegate must accept these seven values in this order. If it throws, the
                ' Catch below swallows the failure and the entry is lost.
                _logPtr.DynamicInvoke(level, _asmName, Me.GetType().Name, methodName, _grpName, _fncName, message)
            Else
                clsSysMst.logEx(level, _asmName, Me.GetType().Name, methodName, _grpName, _fncName, message)
            End If
        Catch ex As Exception
            'ログ出力の失敗は画面の処理に影響させない
        End Try
    End Sub

    ''' <summary>
    ''' 例外をエラーログに書き込み、dspFlg が True ならエラーメッセージを表示します。
    ''' </summary>
    ''' <param name="ex">例外</param>
    ''' <param name="dspFlg">メッセージを表示する</param>
    Public Sub ErrorProc(ByVal ex As Exception, Optional ByVal dspFlg As Boolean = True)
        ' "ErrorProc" is the logged method name whenever the exception carries no TargetSite.
        Dim methodName As String = "ErrorProc"
        Dim detail As String = Nothing
        Try
            If ex Is Nothing Then
                Exit Sub
            End If
            If ex.TargetSite IsNot Nothing Then
                ' TargetSite is the method that threw, so the log names the failing method rather
                ' than the caller of ErrorProc.
                methodName = ex.TargetSite.Name
            End If
            detail = ex.GetType().Name & ":" & ex.Message & " " & ex.StackTrace
            log(clsSysMst.logLevel.logERR, methodName, detail)
            If dspFlg Then
                ' The cursor is reset so that a wait cursor set by the failing operation does not
                ' stay while the error box waits.
                Me.Cursor = Cursors.Default
                ' The box shows the S0001 text, a blank line, and then the exception's own
                ' message.
                showBox(clsSysMst.getMsgEx(CST_MSG_ERROR, Nothing) & vbCrLf & vbCrLf & ex.Message,
                        MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End If
        Catch ex2 As Exception
            'エラー処理中のエラーは無視
        End Try
    End Sub

    ''' <summary>
    ''' メッセージマスタのメッセージを表示します。
    ''' </summary>
    ''' <param name="msgId">メッセージID</param>
    ''' <param name="prm">メッセージのパラメータ（{0}, {1} …）</param>
    Public Sub showMsg(ByVal msgId As String, ByVal ParamArray prm() As String)
        ' showMsg always uses an OK button with the first button as default. The confMsg overloads
        ' differ only in the buttons and default they pass.
        dspMsg(msgId, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, prm)
    End Sub

    ''' <summary>
    ''' 確認メッセージ（はい／いいえ）を表示し、押されたボタンを返します。
    ''' </summary>
    Public Function confMsg(ByVal msgId As String, ByVal ParamArray prm() As String) As MsgBoxResult
        Return dspMsg(msgId, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button1, prm)
    End Function

    ''' <summary>
    ''' 確認メッセージ（はい／いいえ、既定のボタン指定）を表示し、押されたボタンを返します。
    ''' </summary>
    Public Function confMsg(ByVal msgId As String, ByVal defButton As MessageBoxDefaultButton,
                            ByVal ParamArray prm() As String) As MsgBoxResult
        Return dspMsg(msgId, MessageBoxButtons.YesNo, defButton, prm)
    End Function

    ''' <summary>
    ''' 確認メッセージ（ボタンと既定のボタン指定）を表示し、押されたボタンを返します。
    ''' </summary>
    Public Function confMsg(ByVal msgId As String, ByVal buttons As MessageBoxButtons,
                            ByVal defButton As MessageBoxDefaultButton,
                            ByVal ParamArray prm() As String) As MsgBoxResult
        Return dspMsg(msgId, buttons, defButton, prm)
    End Function

    ''' <summary>
    ''' Every overload ends here, so each message is resolved from the message master with prm and
    ''' logged at normal level under the name "showMsg". Its icon comes from clsMsg.getMsgIcon for
    ''' that message ID.
    ''' </summary>
    Private Function dspMsg(ByVal msgId As String, ByVal buttons As MessageBoxButtons,
                            ByVal defButton As MessageBoxDefaultButton, ByVal prm() As String) As MsgBoxResult
        Dim text As String = clsSysMst.getMsgEx(msgId, prm)
        log(clsSysMst.logLevel.logNML, "showMsg", msgId & ":" & text)
        Return showBox(text, buttons, clsMsg.getMsgIcon(msgId), defButton)
    End Function

    Private Function showBox(ByVal text As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon,
                             ByVal defButton As MessageBoxDefaultButton) As MsgBoxResult
        Dim ret As DialogResult
        ' The form is passed as owner only when it has a handle, is not disposed and is visible.
        ' Otherwise the box is shown unowned, for example for an error reported from OnFormClosed.
        If Me.IsHandleCreated AndAlso Not Me.IsDisposed AndAlso Me.Visible Then
            ret = MessageBox.Show(Me, text, clsMsg.CST_MSG_CAPTION, buttons, icon, defButton)
        Else
            ret = MessageBox.Show(text, clsMsg.CST_MSG_CAPTION, buttons, icon, defButton)
        End If
        'DialogResult と MsgBoxResult は同じ値
        Return CType(CInt(ret), MsgBoxResult)
    End Function
#End Region

#Region "ステータスバー"
    ''' <summary>
    ''' ステータスバーにメッセージを表示します。
    ''' </summary>
    Public Sub showMsgBar(ByVal msgId As String)
        ' This shows the message with no icon and no parameters.
        showMsgBar(msgId, Enum_MsgIcon.None)
    End Sub

    ''' <summary>
    ''' ステータスバーにメッセージを表示します。
    ''' </summary>
    ''' <param name="msgId">メッセージID</param>
    ''' <param name="icon">メッセージに付ける表示</param>
    ''' <param name="prm">メッセージのパラメータ</param>
    Public Sub showMsgBar(ByVal msgId As String, ByVal icon As Enum_MsgIcon, ByVal ParamArray prm() As String)
        ' The text is always replaced. The Select only decides the image and the progress bar:
        ' Information shows the system icon and hides the bar, ProgressBar shows the bar with no
        ' image, and any other value clears both.
        tsl002frmBase.Text = clsSysMst.getMsgEx(msgId, prm)
        Select Case icon
            Case Enum_MsgIcon.Information
                tsl002frmBase.Image = SystemIcons.Information.ToBitmap()
                tpb003frmBase.Visible = False
            Case Enum_MsgIcon.ProgressBar
                tsl002frmBase.Image = Nothing
                tpb003frmBase.Visible = True
            Case Else
                tsl002frmBase.Image = Nothing
                tpb003frmBase.Visible = False
        End Select
        ' Refresh repaints the status strip at once, so the message is visible even when the
        ' caller goes straight into long work on the UI thread.
        sst001frmBase.Refresh()
    End Sub

    ''' <summary>
    ''' ステータスバーのメッセージを消します。
    ''' </summary>
    Public Sub clearMsgBar()
        tsl002frmBase.Text = String.Empty
        tsl002frmBase.Image = Nothing
        tpb003frmBase.Visible = False
        sst001frmBase.Refresh()
    End Sub
#End Region

#Region "入力エラー一覧"
    ''' <summary>
    ''' 入力エラーを一覧に追加します。
    ''' </summary>
    ''' <param name="msgId">メッセージID</param>
    ''' <param name="ctlName">エラーのコントロール名</param>
    ''' <param name="caption">項目名</param>
    ''' <param name="prm">メッセージのパラメータ</param>
    Public Sub addErrList(ByVal msgId As String, ByVal ctlName As String, ByVal caption As String,
                          ByVal ParamArray prm() As String)
        ' The text is resolved now, so the list keeps each message as it read when it was added.
        Dim text As String = clsSysMst.getMsgEx(msgId, prm)
        _errList.Add(New datErrList(msgId, ctlName, caption, text))
        log(clsSysMst.logLevel.logDBG, "addErrList", caption & ":" & text)
    End Sub

    ''' <summary>
    ''' 入力エラーの件数
    ''' </summary>
    Public Function getErrCount() As Integer
        Return _errList.Count
    End Function

    ''' <summary>
    ''' 入力エラー一覧画面（XCM020F010）を表示し、一覧を空にします。
    ''' 一覧画面を閉じると rcvData に、キー "XCM020F010"、値 retValue が返ります。
    ''' </summary>
    ''' <param name="retValue">一覧画面から rcvData へ返す値</param>
    Public Sub nextErrForm(Optional ByVal retValue As String = Nothing)
        Dim frm As XCM020F010 = Nothing
        log(clsSysMst.logLevel.logDBG, "nextErrForm", "入力エラー一覧表示（" & _errList.Count & "件）")
        ' The error screen gets an array copy of the list. A new list then replaces the field, so
        ' errors added afterwards start a fresh list and do not reach the screen already shown.
        frm = New XCM020F010(_errList.ToArray(), retValue)
        _errList = New List(Of datErrList)
        ' Going through nextForm disables this form until the error screen closes, and the error
        ' screen's result comes back through rcvData.
        nextForm(frm)
    End Sub

    ''' <summary>
    ''' 名前のコントロールにフォーカスを移します（タブページ上ならそのページを選びます）。
    ''' </summary>
    Friend Sub selectControl(ByVal ctlName As String)
        ' An empty name, or a form already disposed, leaves focus unchanged.
        If String.IsNullOrEmpty(ctlName) OrElse Me.IsDisposed Then
            Exit Sub
        End If
        ' Find searches all nested controls. When several share the name, only the first found is
        ' used.
        Dim found() As Control = Me.Controls.Find(ctlName, True)
        If found.Length = 0 Then
            Exit Sub
        End If
        Dim p As Control = found(0).Parent
        ' The loop walks up to the form and selects every enclosing tab page. For example, a text
        ' box on page 2 of a tab control that itself lies on page 1 of an outer tab control
        ' selects both pages.
        Do While p IsNot Nothing AndAlso p IsNot Me
            If TypeOf p Is TabPage AndAlso TypeOf p.Parent Is TabControl Then
                CType(p.Parent, TabControl).SelectedTab = CType(p, TabPage)
            End If
            p = p.Parent
        Loop
        ' Hidden or disabled controls cannot take focus. In that case only the tab pages are
        ' switched.
        If found(0).CanFocus Then
            found(0).Focus()
        End If
    End Sub
#End Region

#Region "画面遷移"
    ''' <summary>
    ''' 子画面を表示します。子画面の所有者はこの画面で、子画面が戻る（backForm）まで、この画面は操作できません。
    ''' 子画面がロード中に表示を取り止めた場合（setCancelFlg）は False を返します。
    ''' </summary>
    ''' <param name="frm">子画面</param>
    Public Function nextForm(ByVal frm As Form) As Boolean
        ' frm must not be Nothing, because its Name is read for the log before anything else.
        log(clsSysMst.logLevel.logDBG, "nextForm", "子画面表示 START（" & frm.Name & "）")
        If TypeOf frm Is frmBase Then
            ' Parameters are copied before Show, so the child's Load already logs through the
            ' parent's delegate with the parent's function name.
            DirectCast(frm, frmBase).inheritParam(Me)
        End If
        ' The flag is reset before Show, because Show runs the child's Load, during which the
        ' child may call setCancelFlg on this owner.
        _cancelFlg = False
        ' The focused control is remembered here so that enableForm can return focus to it when
        ' the child goes away.
        _lastActiveCtl = getActiveControl()
        _childForms.Add(frm)
        ' The handler lets this form be re-enabled even when the child closes without calling
        ' backForm.
        AddHandler frm.FormClosed, AddressOf childForm_FormClosed
        ' The owner is disabled before Show so it cannot take input while the child is open. This
        ' gives modal-like behaviour without ShowDialog.
        Me.Enabled = False
        Try
            frm.Show(Me)
        Catch ex As Exception
            ' If Show throws, the handler and list entry are undone and the form is re-enabled
            ' before the exception is rethrown.
            releaseChild(frm)
            enableForm()
            Throw
        End Try
        ' A child that set the cancel flag, or that closed and disposed itself during Load, counts
        ' as not shown.
        If _cancelFlg OrElse frm.IsDisposed Then
            '子画面がロード中に表示を取り止めた
            _cancelFlg = False
            ' Only a disposed child is unregistered here. Removing a handler or list entry that
            ' FormClosed already removed has no effect. A child that only set the flag stays
            ' registered, so its later close still runs childForm_FormClosed.
            If frm.IsDisposed Then
                releaseChild(frm)
            End If
            enableForm()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' 子画面から戻ります（子画面が所有者に対して呼びます）。
    ''' </summary>
    Public Sub backForm()
        ' This is the same as backForm(False): the form is re-enabled but not repainted.
        backForm(False)
    End Sub

    ''' <summary>
    ''' 子画面から戻ります（子画面が所有者に対して呼びます）。この画面を操作できるようにし、
    ''' repaintFlg が True なら repaint を呼びます。
    ''' </summary>
    ''' <param name="repaintFlg">再表示する</param>
    Public Sub backForm(ByVal repaintFlg As Boolean)
        log(clsSysMst.logLevel.logDBG, "backForm", "子画面から戻る")
        ' The form is re-enabled and focus restored first, so repaint and then rcvData run on an
        ' active, enabled form.
        enableForm()
        If repaintFlg Then
            repaint()
        End If
    End Sub

    ''' <summary>
    ''' 子画面から処理結果を持って戻ります（子画面が所有者に対して呼びます）。
    ''' この画面を操作できるようにし、repaintFlg が True なら repaint を呼び、rcvData に結果を渡します。
    ''' </summary>
    ''' <param name="repaintFlg">再表示する</param>
    ''' <param name="ret">処理結果</param>
    ''' <param name="de">キー（子画面の識別）と値</param>
    Public Sub backForm(ByVal repaintFlg As Boolean, ByVal ret As Enum_FormReturn, ByVal de As DictionaryEntry)
        backForm(repaintFlg)
        ' rcvData runs last, after re-enabling and any repaint, so an override can move focus or
        ' open another child through nextForm.
        rcvData(ret, de)
    End Sub

    ''' <summary>
    ''' 子画面からの処理結果を受け取ります（派生画面でオーバーライドします）。
    ''' </summary>
    ''' <param name="ret">処理結果</param>
    ''' <param name="de">キー（子画面の識別）と値</param>
    Public Overridable Sub rcvData(ByVal ret As Enum_FormReturn, ByVal de As DictionaryEntry)
    End Sub

    ''' <summary>
    ''' 子画面からの処理結果の受取り（結果なし）
    ''' </summary>
    Public Sub rcvData()
    End Sub

    ''' <summary>
    ''' 画面を再表示します（派生画面でオーバーライドします）。
    ''' </summary>
    Public Overridable Sub repaint()
        ' The base version only refreshes. Derived forms override it to reload their data when
        ' backForm is called with repaintFlg True.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' キャンセルフラグを設定します。子画面がロード中に所有者に対して True を設定すると、所有者の nextForm は False を返します。
    ''' </summary>
    Public Sub setCancelFlg(ByVal flg As Boolean)
        ' The child calls this on its owner, not on itself. The flag only matters between Show and
        ' the check that follows it in nextForm.
        _cancelFlg = flg
    End Sub

    ''' <summary>
    ''' クローズフラグ（画面を閉じる処理に入った）を設定します。
    ''' </summary>
    Public Sub setCloseFlg()
        _closeFlg = True
    End Sub

    Private Sub childForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        ' This removes the handler and the list entry for the closed child. With two children
        ' open, closing the first keeps this form disabled until the second one closes too.
        releaseChild(CType(sender, Form))
        '子画面が backForm を呼ばずに閉じた場合もこの画面を操作できるようにする
        If _childForms.Count = 0 AndAlso Not Me.Enabled Then
            enableForm()
        End If
    End Sub

    Private Sub releaseChild(ByVal frm As Form)
        ' Removing the handler means a form that is passed to nextForm again is not subscribed
        ' twice.
        RemoveHandler frm.FormClosed, AddressOf childForm_FormClosed
        _childForms.Remove(frm)
    End Sub

    ''' <summary>
    ''' この画面を操作できるようにし、子画面を表示する前のコントロールにフォーカスを戻します。
    ''' </summary>
    Private Sub enableForm()
        ' The owner may already be disposed, for example when it was closed while its child was
        ' still open.
        If Me.IsDisposed Then
            Exit Sub
        End If
        Me.Enabled = True
        If Me.Visible Then
            ' Only a visible form is activated, so a hidden owner is not brought forward.
            Me.Activate()
        End If
        ' Focus returns to the remembered control only if it still exists and can take focus.
        ' Otherwise focus stays where Activate left it.
        If _lastActiveCtl IsNot Nothing AndAlso Not _lastActiveCtl.IsDisposed AndAlso _lastActiveCtl.CanFocus Then
            _lastActiveCtl.Focus()
        End If
    End Sub

    ''' <summary>
    ''' フォーカスのあるコントロール（ユーザーコントロールの中まで）
    ''' </summary>
    Private Function getActiveControl() As Control
        ' A form's ActiveControl stops at a container such as a UserControl. The loop descends
        ' through nested containers to the innermost focused control.
        Dim ctl As Control = Me.ActiveControl
        Do While ctl IsNot Nothing AndAlso TypeOf ctl Is ContainerControl AndAlso CType(ctl, ContainerControl).ActiveControl IsNot Nothing
            ctl = CType(ctl, ContainerControl).ActiveControl
        Loop
        Return ctl
    End Function

    ''' <summary>
    ''' キー操作の対象のコントロール（日付・一致条件はその部品、一覧の編集中は一覧）
    ''' </summary>
    Private Function getInputControl() As Control
        ' Key handling works on this control rather than the raw focus. A grid's editing control
        ' maps to its grid, and any part of a date or match-condition control maps to the whole
        ' control, so Enter moves past it as one item.
        Dim ctl As Control = getActiveControl()
        If ctl Is Nothing Then
            Return Nothing
        End If
        If TypeOf ctl Is IDataGridViewEditingControl Then
            Return CType(ctl, IDataGridViewEditingControl).EditingControlDataGridView
        End If
        Dim p As Control = ctl.Parent
        Do While p IsNot Nothing AndAlso p IsNot Me
            ' The nearest BT_Date or BT_Like ancestor below the form wins. If there is none, the
            ' focused control itself is returned.
            If TypeOf p Is BT_Date OrElse TypeOf p Is BT_Like Then
                Return p
            End If
            p = p.Parent
        Loop
        Return ctl
    End Function
#End Region

#Region "ログインユーザ"
    ''' <summary>
    ''' ログインユーザの使用者コード
    ''' </summary>
    Public ReadOnly Property _userID() As String
        Get
            ' The value is read from clsSysMst on every access and is not stored in the form.
            Return clsSysMst.getLoginId()
        End Get
    End Property

    ''' <summary>
    ''' ログインユーザの使用者名
    ''' </summary>
    Public ReadOnly Property _userName() As String
        Get
            Return clsSysMst.getLoginName()
        End Get
    End Property
#End Region

#Region "キー操作"
    ''' <summary>
    ''' ファンクションキー、Enter、Shift+Enter を各処理（F1KeyProc … ShiftEnterProc）に振り分けます。
    ''' 処理が True を返したキーはここで終わり、それ以外は既定の処理に渡します。
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Try
            ' Only key-down messages are dispatched. Everything else, and every key not handled
            ' below, goes to the base ProcessCmdKey.
            If msg.Msg = WM_KEYDOWN OrElse msg.Msg = WM_SYSKEYDOWN Then
                Dim ctl As Control = Nothing
                Dim ret As Boolean = False
                ' keyData includes modifier keys, so Keys.F1 matches only plain F1. Shift+F12 has
                ' its own case, and combinations such as Ctrl+F5 match nothing and fall through to
                ' the base processing.
                Select Case keyData
                    Case Keys.F1
                        ctl = getInputControl()
                        ' F1 on a staff combo that currently accepts input goes to StaffFormProc
                        ' instead of F1KeyProc.
                        If TypeOf ctl Is BT_MultiComboBox AndAlso CType(ctl, BT_MultiComboBox).StaffCombo AndAlso CType(ctl, BT_MultiComboBox).CanInput Then
                            ret = StaffFormProc()
                        Else
                            ret = F1KeyProc()
                        End If
                    Case Keys.F2
                        ret = F2KeyProc()
                    Case Keys.F3
                        ret = F3KeyProc()
                    Case Keys.F4
                        ret = F4KeyProc()
                    Case Keys.F5
                        ret = F5KeyProc()
                    Case Keys.F6
                        ret = F6KeyProc()
                    Case Keys.F7
                        ret = F7KeyProc()
                    Case Keys.F8
                        ret = F8KeyProc()
                    Case Keys.F9
                        ret = F9KeyProc()
                    Case Keys.F10
                        ret = F10KeyProc()
                    Case Keys.F11
                        ret = F11KeyProc()
                    Case Keys.F12
                        ret = F12KeyProc()
                    Case Keys.F12 Or Keys.Shift
                        ret = ShiftF12KeyProc()
                    Case Keys.Enter, Keys.Enter Or Keys.Shift
                        ' Examples of the rule below: a multiline TextBox with AcceptsReturn False
                        ' still goes to EnterProc and moves focus, while any other multiline
                        ' TextBoxBase keeps Enter for its newline.
                        ctl = getInputControl()
                        'ボタンは Enter で押す。複数行入力は改行する
                        If TypeOf ctl Is IButtonControl OrElse
                           (TypeOf ctl Is TextBoxBase AndAlso CType(ctl, TextBoxBase).Multiline AndAlso
                            (Not TypeOf ctl Is TextBox OrElse CType(ctl, TextBox).AcceptsReturn)) Then
                            ret = False
                        ElseIf keyData = Keys.Enter Then
                            ret = EnterProc()
                        Else
                            ret = ShiftEnterProc()
                        End If
                        ' After a handled Enter on a multi-column combo, the whole form is
                        ' redrawn.
                        If ret AndAlso TypeOf ctl Is BT_MultiComboBox Then
                            Me.Refresh()
                        End If
                End Select
                If ret Then
                    Return True
                End If
            End If
        Catch ex As Exception
            ' An exception from a key handler is logged and shown, and the key then still goes to
            ' the base processing.
            ErrorProc(ex, True)
        End Try
        'デフォルト処理
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>Ｆ１キー</summary>
    Public Overridable Function F1KeyProc() As Boolean
        ' The base handlers return False, so an F-key that a derived form does not override falls
        ' through to the default processing.
        Return False
    End Function

    ''' <summary>Ｆ２キー</summary>
    Public Overridable Function F2KeyProc() As Boolean
        Return False
    End Function

    ''' <summary>Ｆ３キー</summary>
    Public Overridable Function F3KeyProc() As Boolean
        Return False
    End Function

    ''' <summary>Ｆ４キー</summary>
    Public Overridable Function F4KeyProc() As Boolean
        Return False
    End Function

    ''' <summary>Ｆ５キー</summary>
    Public Overridable Function F5KeyProc() As Boolean
        Return False
    End Function

    ''' <summary>Ｆ６キー</summary>
    Public Overridable Function F6KeyProc() As Boolean
        Return False
    End Function

    ''' <summary>Ｆ７キー</summary>
    Public Overridable Function F7KeyProc() As Boolean
        Return False
    End Function

    ''' <summary>Ｆ８キー</summary>
    Public Overridable Function F8KeyProc() As Boolean
        Return False
    End Function

    ''' <summary>Ｆ９キー</summary>
    Public Overridable Function F9KeyProc() As Boolean
        Return False
    End Function

    ''' <summary>Ｆ１０キー</summary>
    Public Overridable Function F10KeyProc() As Boolean
        Return False
    End Function

    ''' <summary>Ｆ１１キー</summary>
    Public Overridable Function F11KeyProc() As Boolean
        Return False
    End Function

    ''' <summary>Ｆ１２キー（画面を閉じる）</summary>
    Public Overridable Function F12KeyProc() As Boolean
        log(clsSysMst.logLevel.logDBG, "F12KeyProc", "Ｆ１２キー押下")
        If Not Me.IsDisposed Then
            '入力中の項目の検証で閉じられなくならないようにする
            Me.AutoValidate = AutoValidate.Disable
            ' Close runs the normal closing path, so OnFormClosed deletes the start-status row and
            ' notifies the menu.
            Me.Close()
        End If
        ' True is returned even for a disposed form, so F12 is always consumed here.
        Return True
    End Function

    ''' <summary>Shift＋Ｆ１２キー</summary>
    Public Overridable Function ShiftF12KeyProc() As Boolean
        Return False
    End Function

    ''' <summary>Enter キー（次の項目へ）</summary>
    Public Overridable Function EnterProc() As Boolean
        ' The arguments are forward, tab stops only, nested controls included, and wrap. Enter on
        ' the last item therefore wraps to the first.
        Me.SelectNextControl(getInputControl(), True, True, True, True)
        Return True
    End Function

    ''' <summary>Shift＋Enter キー（前の項目へ）</summary>
    Public Overridable Function ShiftEnterProc() As Boolean
        ' This is the same as EnterProc but moves backward, so Shift+Enter on the first item wraps
        ' to the last.
        Me.SelectNextControl(getInputControl(), False, True, True, True)
        Return True
    End Function

    ''' <summary>
    ''' 職員コンボ（StaffCombo）で Ｆ１ キー（職員検索。職員検索画面を開く派生画面でオーバーライドします）
    ''' </summary>
    Public Overridable Function StaffFormProc() As Boolean
        ' The base returns False, so F1 on a staff combo falls to the default processing.
        ' F1KeyProc is not called in that case.
        Return False
    End Function
#End Region

#Region "起動状況"
    ''' <summary>
    ''' 起動状況（XTI_STARTSTATUS）にこの画面を登録します。
    ''' この端末で同じ画面が起動中の場合と、exclusive が True で他の端末で同じ画面が起動中の場合は、
    ''' メッセージを表示して False を返します。
    ''' </summary>
    ''' <param name="exclusive">他の端末の起動も許さない</param>
    Public Function setStartStatus(ByVal exclusive As Boolean) As Boolean
        ' This registration carries no patient number, so only the screen-duplicate checks can
        ' refuse it.
        Return registStartStatus(exclusive, Nothing)
    End Function

    ''' <summary>
    ''' 起動状況にこの画面を患者番号付きで登録します。
    ''' その患者番号が他の端末・画面で使用中の場合はメッセージを表示して False を返します。
    ''' </summary>
    ''' <param name="patientNo">患者番号</param>
    Public Function setStartStatus(ByVal patientNo As String) As Boolean
        ' A patient-number registration is never exclusive across terminals. Only the same screen
        ' on this host, or the same patient elsewhere, refuses it.
        Return registStartStatus(False, patientNo)
    End Function

    ''' <summary>
    ''' この画面の起動状況の患者番号を変更します（Nothing は患者番号なし）。未登録ならここで登録します。
    ''' その患者番号が他の端末・画面で使用中の場合はメッセージを表示して False を返します。
    ''' </summary>
    ''' <param name="patientNo">患者番号</param>
    Public Function updStartStatus(ByVal patientNo As String) As Boolean
        Dim msgPrm() As String = Nothing
        ' Before any registration, the call goes to registStartStatus, which also checks for the
        ' same screen already running.
        If Not _startStatusFlg Then
            Return registStartStatus(False, patientNo)
        End If
        log(clsSysMst.logLevel.logDBG, "updStartStatus", "起動状況更新（" & patientNo & "）")
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            Try
                ' The transaction and the lock row serialise this update with registrations and
                ' updates from other terminals.
                db.ctlTran(clsDB.Enum_TranCtl.tranStart)
                lockStartStatus(db)
                ' Only patient conflicts are checked here. The screen's own row is skipped, and
                ' duplicates of the screen are not re-checked.
                For Each rec As datStartStatus In getStartStatus(db)
                    If isOwnStartStatus(rec) Then
                        Continue For
                    End If
                    ' An empty patient number never conflicts, so clearing the patient always
                    ' succeeds.
                    If Not String.IsNullOrEmpty(patientNo) AndAlso patientNo = rec.PATIENT_NO Then
                        msgPrm = getPatientMsgPrm(rec, patientNo)
                        Exit For
                    End If
                Next
                If msgPrm IsNot Nothing Then
                    ' The rollback releases the lock row. The message is shown only after the
                    ' connection is closed.
                    db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                Else
                    ' This changes only this screen's row, keyed by host name and Me.Name.
                    db.setSQL("UPDATE XTI_STARTSTATUS SET PATIENT_NO=@PATIENT_NO, LASTUPDUSER_CD=@LASTUPDUSER_CD, LASTUPD_DT=@LASTUPD_DT" &
                              " WHERE HOST_NM=@HOST_NM AND FNC_CD=@FNC_CD")
                    db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
                    db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)
                    db.setParam("@FNC_CD", clsDB.Enum_dbType.STRING)
                    db.setVal("@PATIENT_NO", patientNo)
                    db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId())
                    db.setVal("@LASTUPD_DT", DateTime.Now)
                    db.setVal("@HOST_NM", clsConst.CST_HOST_NM)
                    db.setVal("@FNC_CD", Me.Name)
                    db.execNonQuery(False)
                    db.ctlTran(clsDB.Enum_TranCtl.tranCom)
                End If
            Catch ex As Exception
                ' The rollback happens only if a transaction is still open, and the exception is
                ' then rethrown to the caller.
                If db.statTran() Then
                    db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                End If
                Throw
            End Try
        End Using
        If msgPrm IsNot Nothing Then
            showMsg(CST_MSG_STARTSTATUS, msgPrm)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' この画面が登録した起動状況を削除します（登録していなければ何もしません）。
    ''' </summary>
    Public Sub delStartStatus()
        ' An unregistered form touches no database here, which is why OnFormClosed can call this
        ' unconditionally through the flag.
        If Not _startStatusFlg Then
            Exit Sub
        End If
        log(clsSysMst.logLevel.logDBG, "delStartStatus", "起動状況削除")
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQL("DELETE FROM XTI_STARTSTATUS WHERE HOST_NM=@HOST_NM AND FNC_CD=@FNC_CD")
            db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)
            db.setParam("@FNC_CD", clsDB.Enum_dbType.STRING)
            db.setVal("@HOST_NM", clsConst.CST_HOST_NM)
            db.setVal("@FNC_CD", Me.Name)
            db.execNonQuery()
        End Using
        ' Once removed from the shared list, this form no longer makes isRunning true for another
        ' form of the same name.
        _startStatusFlg = False
        SyncLock _lockObj
            _startForms.Remove(Me)
        End SyncLock
    End Sub

    ''' <summary>
    ''' 患者番号のうち、他の端末・画面で使用中（起動状況に登録されている）のものがあれば True を返します。
    ''' </summary>
    ''' <param name="keys">患者番号</param>
    Public Function chkStartStatus(ByVal keys() As Object) As Boolean
        ' Nothing or an empty array returns False without reading the database.
        Return getUsedKeys(keys).Count > 0
    End Function

    ''' <summary>
    ''' 患者番号のうち、他の端末・画面で使用中のものを返します（無ければ空の一覧）。
    ''' 使用中の患者番号ごとに入力エラー一覧へ追加します。
    ''' </summary>
    ''' <param name="keys">患者番号</param>
    ''' <param name="ctlName">エラーのコントロール名</param>
    ''' <param name="caption">エラーの項目名</param>
    Public Function chkStartStatus(ByVal keys() As Object, ByVal ctlName As String, ByVal caption As String) As ArrayList
        Dim used As ArrayList = getUsedKeys(keys)
        ' One input error is added for each patient number in use. Each uses the E0003 message
        ' with the number and the word for the action.
        For Each key As Object In used
            addErrList(CST_MSG_STARTSTATUS, ctlName, caption, "患者番号（" & CStr(key) & "）は他の端末で使用中の", "処理")
        Next
        Return used
    End Function

    Private Function registStartStatus(ByVal exclusive As Boolean, ByVal patientNo As String) As Boolean
        Dim msgPrm() As String = Nothing
        ' Both setStartStatus overloads, and updStartStatus before it has a row, log under the
        ' name "setStartStatus".
        log(clsSysMst.logLevel.logDBG, "setStartStatus", "起動状況登録（排他：" & exclusive.ToString & "、患者番号：" & patientNo & "）")
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            Try
                db.ctlTran(clsDB.Enum_TranCtl.tranStart)
                lockStartStatus(db)
                ' Rows are checked in order and the first conflict stops the loop. The screen's
                ' own row is skipped. The same screen on this host conflicts only if isRunning is
                ' true. The same screen on another host conflicts only when exclusive is True. Any
                ' other row conflicts when it holds the same non-empty patient number. For
                ' example, with exclusive False, the same screen open on another host with a
                ' different patient still registers.
                For Each rec As datStartStatus In getStartStatus(db)
                    If isOwnStartStatus(rec) Then
                        Continue For
                    End If
                    If rec.FNC_CD = Me.Name Then
                        If rec.HOST_NM = clsConst.CST_HOST_NM Then
                            'この端末で起動中の同じ画面（プロセス内に無ければ残っていた行なので置き換える）
                            If isRunning() Then
                                msgPrm = New String() {"この端末で既に起動している", "起動"}
                                Exit For
                            End If
                        ElseIf exclusive Then
                            msgPrm = New String() {"他の端末（" & rec.HOST_NM & "）で起動している", "起動"}
                            Exit For
                        End If
                    End If
                    ' The patient check applies to every other row, including other screens on
                    ' this same host.
                    If Not String.IsNullOrEmpty(patientNo) AndAlso patientNo = rec.PATIENT_NO Then
                        msgPrm = getPatientMsgPrm(rec, patientNo)
                        Exit For
                    End If
                Next

                If msgPrm IsNot Nothing Then
                    db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                Else
                    ' Delete-then-insert replaces a leftover row for this host and screen name.
                    ' When updStartStatus forwards here it also replaces the form's own row, so
                    ' there is only ever one row per host and Me.Name.
                    db.setSQL("DELETE FROM XTI_STARTSTATUS WHERE HOST_NM=@HOST_NM AND FNC_CD=@FNC_CD")
                    db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)
                    db.setParam("@FNC_CD", clsDB.Enum_dbType.STRING)
                    db.setVal("@HOST_NM", clsConst.CST_HOST_NM)
                    db.setVal("@FNC_CD", Me.Name)
                    db.execNonQuery(False)

                    db.setSQL("INSERT INTO XTI_STARTSTATUS (HOST_NM, START_DT, FNC_CD, FNC_NM, PRD_NO, PRD_NM, USER_CD, PATIENT_NO, LASTUPDUSER_CD, LASTUPD_DT)" &
                              " VALUES (@HOST_NM, @START_DT, @FNC_CD, @FNC_NM, @PRD_NO, @PRD_NM, @USER_CD, @PATIENT_NO, @LASTUPDUSER_CD, @LASTUPD_DT)")
                    db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)
                    db.setParam("@START_DT", clsDB.Enum_dbType.DATE)
                    db.setParam("@FNC_CD", clsDB.Enum_dbType.STRING)
                    db.setParam("@FNC_NM", clsDB.Enum_dbType.STRING)
                    db.setParam("@PRD_NO", clsDB.Enum_dbType.INTEGER)
                    db.setParam("@PRD_NM", clsDB.Enum_dbType.STRING)
                    db.setParam("@USER_CD", clsDB.Enum_dbType.STRING)
                    db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
                    db.setVal("@HOST_NM", clsConst.CST_HOST_NM)
                    db.setVal("@START_DT", DateTime.Now)
                    db.setVal("@FNC_CD", Me.Name)
                    ' Without a function name from the menu or a parent, the window title is
                    ' recorded as the function name.
                    If String.IsNullOrEmpty(_fncName) Then
                        db.setVal("@FNC_NM", Me.Text)
                    Else
                        db.setVal("@FNC_NM", _fncName)
                    End If
                    db.setVal("@PRD_NO", _prdNo, False)
                    db.setVal("@PRD_NM", _prdName)
                    db.setVal("@USER_CD", clsSysMst.getLoginId())
                    db.setVal("@PATIENT_NO", patientNo)
                    db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId())
                    db.setVal("@LASTUPD_DT", DateTime.Now)
                    db.execNonQuery(False)
                    db.ctlTran(clsDB.Enum_TranCtl.tranCom)

                    ' The flag is set only after commit, so a failed insert leaves the form
                    ' counted as unregistered.
                    _startStatusFlg = True
                    SyncLock _lockObj
                        ' Disposed forms are pruned from the shared list on every registration,
                        ' and the Contains check keeps a single entry when a form registers again.
                        _startForms.RemoveAll(Function(frm As frmBase) frm.IsDisposed)
                        If Not _startForms.Contains(Me) Then
                            _startForms.Add(Me)
                        End If
                    End SyncLock
                End If
            Catch ex As Exception
                If db.statTran() Then
                    db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                End If
                Throw
            End Try
        End Using

        If msgPrm IsNot Nothing Then
            ' The refusal message is shown after the Using block, so the connection is closed and
            ' the lock released while the box waits.
            showMsg(CST_MSG_STARTSTATUS, msgPrm)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' 起動状況の管理レコードを更新ロックし、端末間の登録を順番に行います。
    ''' </summary>
    Private Sub lockStartStatus(ByVal db As clsDB)
        ' This UPDATE sets a column to itself and changes nothing. It does lock the management row
        ' until the transaction ends, so a second terminal's registration waits here until the
        ' first commits or rolls back.
        db.setSQL("UPDATE XTI_STARTSTATUS SET PRD_NO=PRD_NO WHERE HOST_NM=@MNG_HOST AND FNC_CD=@MNG_FNC")
        db.setParam("@MNG_HOST", clsDB.Enum_dbType.STRING)
        db.setParam("@MNG_FNC", clsDB.Enum_dbType.STRING)
        db.setVal("@MNG_HOST", clsConst.CST_STARTSTATUS_MANEGEMENT)
        db.setVal("@MNG_FNC", clsConst.CST_STARTSTATUS_MANEGEMENT)
        db.execNonQuery(False)
    End Sub

    ''' <summary>
    ''' 起動状況の全行（管理レコードを除く）
    ''' </summary>
    Private Function getStartStatus(ByVal db As clsDB) As ArrayList
        Dim lst As New ArrayList
        ' Only the host column excludes the management row. Every screen's row is returned, with
        ' no filter on function code.
        db.setSQL("SELECT HOST_NM, FNC_CD, USER_CD, PATIENT_NO FROM XTI_STARTSTATUS WHERE HOST_NM<>@MNG_HOST")
        db.setParam("@MNG_HOST", clsDB.Enum_dbType.STRING)
        db.setVal("@MNG_HOST", clsConst.CST_STARTSTATUS_MANEGEMENT)
        db.execQuery(GetType(datStartStatus), lst, False)
        Return lst
    End Function

    ''' <summary>
    ''' この画面が登録した行なら True
    ''' </summary>
    Private Function isOwnStartStatus(ByVal rec As datStartStatus) As Boolean
        ' Before registration, a row with this host and name is not treated as the form's own,
        ' which lets registStartStatus detect a leftover row.
        Return _startStatusFlg AndAlso rec.HOST_NM = clsConst.CST_HOST_NM AndAlso rec.FNC_CD = Me.Name
    End Function

    ''' <summary>
    ''' このプロセスで同じ画面（名前）が起動状況を登録していれば True
    ''' </summary>
    Private Function isRunning() As Boolean
        SyncLock _lockObj
            For Each frm As frmBase In _startForms
                ' Instances are matched by Name, skipping this instance and disposed forms. Two
                ' open copies of the same screen in one process therefore make this True for the
                ' second.
                If frm IsNot Me AndAlso Not frm.IsDisposed AndAlso frm.Name = Me.Name Then
                    Return True
                End If
            Next
        End SyncLock
        Return False
    End Function

    ''' <summary>
    ''' The wording depends only on whether the conflicting row belongs to this host. Both variants
    ''' end with the word for starting.
    ''' </summary>
    Private Shared Function getPatientMsgPrm(ByVal rec As datStartStatus, ByVal patientNo As String) As String()
        If rec.HOST_NM = clsConst.CST_HOST_NM Then
            Return New String() {"患者番号（" & patientNo & "）はこの端末の他の画面で使用中の", "起動"}
        End If
        Return New String() {"患者番号（" & patientNo & "）は他の端末（" & rec.HOST_NM & "）で使用中の", "起動"}
    End Function

    ''' <summary>
    ''' 患者番号のうち、この画面以外の起動状況に登録されているもの
    ''' </summary>
    Private Function getUsedKeys(ByVal keys() As Object) As ArrayList
        Dim used As New ArrayList
        Dim inUse As New List(Of String)
        ' Nothing or an empty array returns an empty list without opening the database.
        If keys Is Nothing OrElse keys.Length = 0 Then
            Return used
        End If
        ' This read runs without a transaction or the lock row.
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            For Each rec As datStartStatus In getStartStatus(db)
                If Not isOwnStartStatus(rec) AndAlso Not String.IsNullOrEmpty(rec.PATIENT_NO) Then
                    inUse.Add(rec.PATIENT_NO)
                End If
            Next
        End Using
        For Each key As Object In keys
            ' Nothing and DBNull entries in keys are skipped.
            If key Is Nothing OrElse IsDBNull(key) Then
                Continue For
            End If
            ' A key matches when CStr(key) equals a stored number exactly. Repeated keys are added
            ' once. For example, keys {"123", "123", "456"} with only "123" in use return {"123"}.
            If inUse.Contains(CStr(key)) AndAlso Not used.Contains(key) Then
                used.Add(key)
            End If
        Next
        Return used
    End Function
#End Region

#Region "前回入力値"
    ''' <summary>
    ''' コントロールの前回入力値（XTI_LASTVALUE、ログインユーザ・画面ごと）を戻します。
    ''' </summary>
    ''' <param name="ctlNames">コントロール名</param>
    ''' <param name="subKey">画面内の区別（省略可）</param>
    Public Sub LoadLastValue(ByVal ctlNames() As String, Optional ByVal subKey As Object = Nothing)
        Dim lst As New ArrayList
        Dim values As New Dictionary(Of String, String)
        ' Nothing or no names means nothing is read from the database.
        If ctlNames Is Nothing OrElse ctlNames.Length = 0 Then
            Exit Sub
        End If
        log(clsSysMst.logLevel.logDBG, "LoadLastValue", "前回入力値の読込み")
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQL("SELECT CTRL_NM, CTRL_VAL FROM XTI_LASTVALUE WHERE USER_CD=@USER_CD AND FORM_NM=@FORM_NM")
            db.setParam("@USER_CD", clsDB.Enum_dbType.STRING)
            db.setParam("@FORM_NM", clsDB.Enum_dbType.STRING)
            ' The same user and form keys are used when saving, so values come back only for the
            ' same login and the same subKey.
            db.setVal("@USER_CD", getLastValueUser())
            db.setVal("@FORM_NM", getLastValueForm(subKey))
            db.execQuery(GetType(datLastValue), lst, False)
        End Using
        For Each rec As datLastValue In lst
            If rec.CTRL_NM IsNot Nothing Then
                ' A NULL value becomes an empty string, so the control is cleared rather than
                ' skipped. If a name appears twice, the later row wins.
                values(rec.CTRL_NM) = If(rec.CTRL_VAL, String.Empty)
            End If
        Next
        For Each ctlName As String In ctlNames
            Dim val As String = Nothing
            ' Names that have no saved row leave their control unchanged.
            If String.IsNullOrEmpty(ctlName) OrElse Not values.TryGetValue(ctlName, val) Then
                Continue For
            End If
            ' Controls are matched by name anywhere on the form. Only the first match is set, and
            ' a name not found is skipped.
            Dim found() As Control = Me.Controls.Find(ctlName, True)
            If found.Length > 0 Then
                setControlValue(found(0), val)
            End If
        Next
    End Sub

    ''' <summary>
    ''' コントロールの値を前回入力値（XTI_LASTVALUE、ログインユーザ・画面ごと）に保存します。
    ''' </summary>
    ''' <param name="ctlNames">コントロール名</param>
    ''' <param name="subKey">画面内の区別（省略可）</param>
    Public Sub SaveLastValue(ByVal ctlNames() As String, Optional ByVal subKey As Object = Nothing)
        If ctlNames Is Nothing OrElse ctlNames.Length = 0 Then
            Exit Sub
        End If
        log(clsSysMst.logLevel.logDBG, "SaveLastValue", "前回入力値の保存")
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            Try
                ' All names are saved in one transaction, so any failure rolls back every
                ' control's value.
                db.ctlTran(clsDB.Enum_TranCtl.tranStart)
                For Each ctlName As String In ctlNames
                    If String.IsNullOrEmpty(ctlName) Then
                        Continue For
                    End If
                    Dim found() As Control = Me.Controls.Find(ctlName, True)
                    ' A name with no control on the form leaves any stored value for it untouched.
                    If found.Length = 0 Then
                        Continue For
                    End If
                    ' Deleting then inserting keeps one row per user, form key and control name.
                    db.setSQL("DELETE FROM XTI_LASTVALUE WHERE USER_CD=@USER_CD AND FORM_NM=@FORM_NM AND CTRL_NM=@CTRL_NM")
                    db.setParam("@USER_CD", clsDB.Enum_dbType.STRING)
                    db.setParam("@FORM_NM", clsDB.Enum_dbType.STRING)
                    db.setParam("@CTRL_NM", clsDB.Enum_dbType.STRING)
                    db.setVal("@USER_CD", getLastValueUser())
                    db.setVal("@FORM_NM", getLastValueForm(subKey))
                    db.setVal("@CTRL_NM", ctlName)
                    db.execNonQuery(False)

                    db.setSQL("INSERT INTO XTI_LASTVALUE (USER_CD, FORM_NM, CTRL_NM, CTRL_VAL, LASTUPD_DT) VALUES (@USER_CD, @FORM_NM, @CTRL_NM, @CTRL_VAL, @LASTUPD_DT)")
                    db.setParam("@USER_CD", clsDB.Enum_dbType.STRING)
                    db.setParam("@FORM_NM", clsDB.Enum_dbType.STRING)
                    db.setParam("@CTRL_NM", clsDB.Enum_dbType.STRING)
                    db.setParam("@CTRL_VAL", clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
                    db.setVal("@USER_CD", getLastValueUser())
                    db.setVal("@FORM_NM", getLastValueForm(subKey))
                    db.setVal("@CTRL_NM", ctlName)
                    db.setVal("@CTRL_VAL", getControlValue(found(0)))
                    db.setVal("@LASTUPD_DT", DateTime.Now)
                    db.execNonQuery(False)
                Next
                db.ctlTran(clsDB.Enum_TranCtl.tranCom)
            Catch ex As Exception
                If db.statTran() Then
                    db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                End If
                Throw
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' With no login ID, the host name stands in as the user key.
    ''' </summary>
    Private Shared Function getLastValueUser() As String
        Dim user As String = clsSysMst.getLoginId()
        If String.IsNullOrEmpty(user) Then
            user = clsConst.CST_HOST_NM
        End If
        Return user
    End Function

    Private Function getLastValueForm(ByVal subKey As Object) As String
        ' subKey is converted with CStr. For example, form name "frmA" with subKey 2 gives
        ' "frmA_2", while Nothing or an empty string gives "frmA".
        If subKey Is Nothing OrElse String.IsNullOrEmpty(CStr(subKey)) Then
            Return Me.Name
        End If
        Return Me.Name & "_" & CStr(subKey)
    End Function

    ''' <summary>
    ''' 保存するコントロールの値（文字列）
    ''' </summary>
    Private Shared Function getControlValue(ByVal ctl As Control) As String
        ' Select Case True takes the first type that matches, so the custom controls must be
        ' tested before the general cases, and a derived control takes the case of its base type.
        Select Case True
            Case TypeOf ctl Is BT_Date
                Dim dt As Date = CType(ctl, BT_Date).DateValue
                ' The empty date (Date.MinValue) is saved as an empty string. Other dates are
                ' saved as invariant yyyy/MM/dd, the only format setControlValue accepts.
                If dt = Date.MinValue Then
                    Return String.Empty
                End If
                Return dt.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture)
            Case TypeOf ctl Is BT_Like
                ' The match condition is stored as its integer value, which setControlValue checks
                ' against the enum.
                Return CInt(CType(ctl, BT_Like).MatchingCriteria).ToString
            Case TypeOf ctl Is CheckBox
                Return If(CType(ctl, CheckBox).Checked, "1", "0")
            Case TypeOf ctl Is RadioButton
                Return If(CType(ctl, RadioButton).Checked, "1", "0")
            Case TypeOf ctl Is NumericUpDown
                ' Invariant culture keeps "." as the decimal separator, matching the parse in
                ' setControlValue.
                Return CType(ctl, NumericUpDown).Value.ToString(Globalization.CultureInfo.InvariantCulture)
            Case TypeOf ctl Is ComboBox
                Dim cmb As ComboBox = CType(ctl, ComboBox)
                ' A bound combo with a ValueMember stores its SelectedValue. With nothing
                ' selected, a drop-down list stores an empty string and an editable combo stores
                ' its typed text.
                If cmb.DataSource IsNot Nothing AndAlso Not String.IsNullOrEmpty(cmb.ValueMember) Then
                    If cmb.SelectedValue IsNot Nothing Then
                        Return cmb.SelectedValue.ToString
                    End If
                    If cmb.DropDownStyle = ComboBoxStyle.DropDownList Then
                        Return String.Empty
                    End If
                End If
                Return cmb.Text
            Case Else
                Return ctl.Text
        End Select
    End Function

    ''' <summary>
    ''' コントロールに保存した値を戻します。
    ''' </summary>
    Private Shared Sub setControlValue(ByVal ctl As Control, ByVal val As String)
        Select Case True
            Case TypeOf ctl Is BT_Date
                Dim dt As Date
                ' Only the exact yyyy/MM/dd form is accepted. An empty or malformed value sets the
                ' empty date.
                If Date.TryParseExact(val, "yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dt) Then
                    CType(ctl, BT_Date).DateValue = dt
                Else
                    CType(ctl, BT_Date).DateValue = Date.MinValue
                End If
            Case TypeOf ctl Is BT_Like
                Dim n As Integer
                ' A value that is not an integer, or not defined in the enum, leaves the control's
                ' current condition unchanged.
                If Integer.TryParse(val, n) AndAlso [Enum].IsDefined(GetType(BT_Like.Enum_MatchingCriteria), n) Then
                    CType(ctl, BT_Like).MatchingCriteria = CType(n, BT_Like.Enum_MatchingCriteria)
                End If
            Case TypeOf ctl Is CheckBox
                ' Any value other than "1", including an empty one, unchecks the box.
                CType(ctl, CheckBox).Checked = (val = "1")
            Case TypeOf ctl Is RadioButton
                ' "0" leaves a radio button as it is, since checking the saved button of the group
                ' unchecks the others.
                If val = "1" Then
                    CType(ctl, RadioButton).Checked = True
                End If
            Case TypeOf ctl Is NumericUpDown
                Dim nud As NumericUpDown = CType(ctl, NumericUpDown)
                Dim d As Decimal
                If Decimal.TryParse(val, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, d) Then
                    ' The saved number is clamped to the control's range. For example, a saved 150
                    ' with Maximum 100 restores 100.
                    nud.Value = Math.Max(nud.Minimum, Math.Min(nud.Maximum, d))
                End If
            Case TypeOf ctl Is ComboBox
                Dim cmb As ComboBox = CType(ctl, ComboBox)
                If cmb.DataSource IsNot Nothing AndAlso Not String.IsNullOrEmpty(cmb.ValueMember) Then
                    cmb.SelectedValue = val
                    ' When no bound item matches the saved value, an editable combo shows it as
                    ' text, while a drop-down list is left without a selection.
                    If cmb.SelectedIndex < 0 AndAlso cmb.DropDownStyle <> ComboBoxStyle.DropDownList Then
                        cmb.Text = val
                    End If
                ElseIf cmb.DropDownStyle = ComboBoxStyle.DropDownList Then
                    ' FindStringExact returns -1 when no item text matches, which clears the
                    ' selection.
                    cmb.SelectedIndex = cmb.FindStringExact(val)
                Else
                    cmb.Text = val
                End If
            Case Else
                ctl.Text = val
        End Select
    End Sub
#End Region

End Class

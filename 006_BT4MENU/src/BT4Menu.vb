Imports System.Security.Permissions
Imports XCM
Imports XCM.clsSysMst
Imports XCM.clsConst
Imports XCM.clsLicense

''' <summary>
''' Main menu form. At Shown it checks that only one copy runs, loads messages, config, logging and
''' the database version, then registers this host in XTI_STARTSTATUS. Logging in with an ID and
''' password builds one tab per licensed product and one button per function. Each button loads an
''' assembly through clsMenuCtrl and starts a program. When that program closes, it reports back
''' through the frmClose or frmSpeClose callback. Closing the form logs off, stops logging and
''' removes this host's status rows.
''' </summary>
Public NotInheritable Class BT4Menu

#Region "定数宣言(private const)"
    ' グループ基本構造体列挙
    Enum Enum_Authority
        ''' <summary>
        ''' Function numbers are grouped by product in separate blocks (1–12, 41–48, 81–84, 101,
        ''' 401–405), with gaps left between the blocks.
        ''' </summary>
        PRD1_Touroku = 1                'カルテ１ー１：カルテ入力（通常）
        PRD1_Zyuryou_Kasidasi = 2       'カルテ１ー２：カルテ貸出
        PRD1_Kensaku = 3                'カルテ１ー３：カルテ検索
        PRD1_Tokusoku = 4               'カルテ１ー４：カルテ督促
        PRD1_Toukei = 5                 'カルテ１ー５：カルテ統計
        PRD1_SystemRenkei = 6           'カルテ１ー６：システム連携
        PRD1_Sansyou = 7                'カルテ１ー７：カルテ参照
        PRD1_Syoukai = 8                'カルテ１ー８：カルテ照会
        PRD1_ByomeiKensaku = 9          'カルテ１ー９：病名検索
        PRD1_SyuzyutuKensaku = 10       'カルテ１ー１０：手術名検索
        PRD1_Hojyo = 11                 'カルテ１ー１１：補助項目マスタ
        PRD1_Masta = 12                 'カルテ１ー１２：基本マスタ

        PRD3_Touroku_Kasidasi = 41      'カルテ３ー１：カルテ入力・貸出
        PRD3_Tokusoku = 42              'カルテ３ー２：カルテ督促
        PRD3_Kensaku = 43               'カルテ3－3：カルテ検索
        PRD3_SystemRenkei = 44          'カルテ3－4：システム連携
        PRD3_Sansyou = 45               'カルテ3－5：カルテ参照
        PRD3_Hojyo = 46                 'カルテ3－6：補助項目マスタ
        PRD3_Masta = 47                 'カルテ3－7：基本マスタ
        PRD3_Toukei = 48                'カルテ3－8：集計レポート

        PRD5_Kidouzyoukyou = 81         'カルテ５ー１：起動状況
        PRD5_BackUp = 82                'カルテ５ー２：激震災害時対応
        PRD5_Dousakankyou = 83          'カルテ５-３：動作環境
        PRD5_License = 84               'カルテ5-6：ライセンス登録

        PRD6_Print = 101                'カルテ６ー１：帳票印刷

        DETI_Sansyou = 401              'カルテ（電子）1－1：カルテ参照
        DETI_SansyouKousinKa = 402      'カルテ（電子）1－2：カルテ参照・更新化
        DETI_M_Toukei = 403             'カルテ（電子）2－1：集計レポート参照
        DETI_M_Print = 404              'カルテ（電子）3－1：帳票印刷
        DETI_L_Toukei = 405             '長期入院者一覧　- 統計

    End Enum
    ''' <summary>
    ''' Each value is an index into the parallel arrays SpeFncNm, SpeFncCd and SpeBtnNm. Slot 0 of
    ''' each array is an empty placeholder, so the values can start at 1.
    ''' </summary>
    Private Enum Enum_Spe

        XSY040F010 = 1      'パスワード
        XSY030F010 = 2      'ライセンス登録

    End Enum

    ''' <summary>
    ''' Callback handed to clsMenuCtrl.setPtr. It receives the row (tab) and column (button) of the
    ''' menu button whose program has closed, so frmClose can find and re-enable that button.
    ''' </summary>
    Private Delegate Sub frmCloseDelegate(ByVal rowID As Integer, ByVal colID As Integer)
    ''' <summary>
    ''' Callback handed to clsMenuCtrl.setSpePtr. It receives the function code of a special
    ''' program, which frmSpeClose maps back to its button through SpeFncCd.
    ''' </summary>
    Private Delegate Sub frmSpeCloseDelegate(ByVal btnid As String)


    Private Const CST_MENU_NM As String = "メインメニュー"
    ''' <summary>
    ''' Used as both the function name and the product name of the shared management row written by
    ''' insMngementStatus.
    ''' </summary>
    Private Const CST_STARTSTATUS_MANEGEMENTRECODE As String = "管理レコード"

    ''' <summary>
    ''' setActivation sets this into lbl031BT4Menu first, so it is the text shown in mode 3 unless
    ''' an over-allocation is detected.
    ''' </summary>
    Private Const CST_MSG_NONACT As String = "          使用している端末では利用できる製品がありません。" & vbNewLine &
                                             "          端末登録を行ってください。"

    ''' <summary>
    ''' Replaces the default text when setActivation finds a product with more activation rows than
    ''' its licence count allows.
    ''' </summary>
    Private Const CST_MSG_ERRACT As String = "使用できる端末に不備があります。正しく使用端末登録を行ってください。" & vbNewLine &
                                             "ライセンス登録画面で表示されている各製品の台数より少ない台数を使用端末に指定してください。"

    ''' <summary>
    ''' Window message ids tested in ProcessCmdKey. F10 normally arrives as WM_SYSKEYDOWN rather
    ''' than WM_KEYDOWN, so both ids are needed for F10 and F12 to be handled.
    ''' </summary>
    Private Const WM_KEYDOWN As Integer = &H100
    Private Const WM_SYSKEYDOWN As Integer = &H104

    ''' <summary>
    ''' Win32 calls used by the Shown handler to remove the Close item from the window's system
    ''' menu.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32.DLL" (ByVal hWnd As IntPtr, ByVal bRevert As Integer) As IntPtr
    Private Declare Function RemoveMenu Lib "USER32.DLL" (ByVal hMenu As IntPtr, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

#End Region

#Region "メンバ変数宣言(private)"
    ''' <summary>
    ''' Kept in a shared field so the named mutex created by chkMutex stays referenced and held for
    ''' the whole lifetime of the process.
    ''' </summary>
    Private Shared _mutex As System.Threading.Mutex
    ''' <summary>
    ''' The Global\ prefix puts the mutex in the machine-wide kernel namespace. A second copy
    ''' started in another session on the same machine is therefore also refused.
    ''' </summary>
    Private Shared _appName As String = "Global\BT4Menu"
    ''' <summary>
    ''' True only between a successful startLoginUser and endLoginUser. F12KeyProc and FormClosing
    ''' read it to choose between logging off and closing.
    ''' </summary>
    Private loginFlg As Boolean = False
    Private repairUp As Boolean = True
    Private ctlMsg As clsMsg = Nothing          'MSG管理クラス
    Private ctlMenu As clsMenuCtrl = Nothing            'メニューコントロールクラス
    Private ctlMenuBtn As clsMenuButton = Nothing         'メニューボタンコントロールクラス

    Private ctlSpecialBtn As clsSpecialButton = Nothing   'メニューに表示されない業務機能管理クラス

    Private ctlLog As clsLog = Nothing                   'ログ出力クラス
    ''' <summary>
    ''' Assigned only when startup reaches the log setup. Every Invoke(logPtr, ...) in this form
    ''' depends on it, which is why FormClosing checks startUpErr before logging.
    ''' </summary>
    Private logPtr As System.Delegate = Nothing         'ログ書き込みのデリゲート
    Private frmClosePtr As frmCloseDelegate = Nothing  'プロジェクト通常系呼出しPGのCALLBACKデリゲート
    Private frmSpeClosePtr As frmSpeCloseDelegate = Nothing  'プロジェクト特別系呼出しPGのCALLBACKデリゲート

    ''' <summary>
    ''' 0 means no error. Shown sets 3 for a second instance, 2 when the message master cannot be
    ''' loaded, 6 when the application version is newer than the database version and 7 when it is
    ''' older. The value doubles as the message number passed to clsMsg.getMessageShare.
    ''' </summary>
    Private startUpErr As Integer = 0                   '起動時エラー
    Private confDS As String = Nothing
    Private confIC As String = Nothing

    ''' <summary>
    ''' Set when the Shown handler throws. FormClosing then skips logoff and status cleanup, even
    ''' though startUpErr may still be 0 in that case.
    ''' </summary>
    Private LoadShownErrorFlg As Boolean = False        'Shownイベントでエラーを検知した際のフラグ

    '特別ボタン関連

    Private SpeFncNm As String() =
        New String() {String.Empty,
                      "パスワード変更",
                       "ライセンス登録"}

    ''' <summary>
    ''' Function codes, parallel to SpeFncNm and SpeBtnNm. cmdButtonClick(Object) uses the first
    ''' three characters as the assembly name, so XSY040F010 gives XSY.
    ''' </summary>
    Private SpeFncCd As String() =
        New String() {String.Empty,
                      "XSY040F010",
                      "XSY030F010"}

    ''' <summary>
    ''' Names of the designer buttons that start special programs. A button's position in this array
    ''' is the shared index into SpeFncNm and SpeFncCd.
    ''' </summary>
    Private SpeBtnNm As String() =
        New String() {String.Empty,
                      "btn028BT4Menu",
                      "btn030BT4Menu"}

#End Region


#Region "プロセス"
    ''' <summary>
    ''' Startup runs here rather than in Load, so the form is already visible while the checks run.
    ''' Each check runs only while startUpErr is still 0, so the first failure wins and later steps
    ''' that need the database or the log are skipped. Any nonzero code ends in a message box and
    ''' Close.
    ''' </summary>
    Private Sub BT4Menu_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim ctlBmp As clsBmp = Nothing
        Dim vBase As clsVersion = Nothing
        Dim vDB As clsVersion = Nothing
        Try
            ctlMsg = New clsMsg     'メッセージ管理クラス

            ctlBmp = New clsBmp     'イメージリストクラス

            'アプリケーションの２重起動チェック
            If Not chkMutex() Then
                ' With this code the message master is not loaded, because ctlMsg.setData below
                ' only runs while startUpErr is 0.
                startUpErr = 3
            End If

            ' Login inputs stay locked until every startup check has passed and SetEnable(1) runs.
            SetEnable(0)

            vBase = New clsVersion(My.Application.Info.Version)

            'タイトルバーのアプリケーション名/バージョン
            ssl025BT4Menu.Text = "起動日時："
            ssl026BT4Menu.Text = System.DateTime.Now.ToString
            ssl032BT4Menu.Text = Me.Name
            ' Builds the version label from major and minor, each as two digits. For example,
            ' major 4 and minor 2 give V04L02.
            lbl022BT4Menu.Text = "V" + My.Application.Info.Version.Major.ToString("00") + "L" + My.Application.Info.Version.Minor.ToString("00")
            ' Build 1–26 becomes a lowercase letter (build 3 gives Chr(99), which is c). Builds
            ' above 26 are shown as two or more digits (27 stays 27). Build 0 appends two spaces.
            If My.Application.Info.Version.Build >= 1 And My.Application.Info.Version.Build <= 26 Then
                lbl022BT4Menu.Text = lbl022BT4Menu.Text & " " & Chr((My.Application.Info.Version.Build) + 96)
            ElseIf My.Application.Info.Version.Build > 26 Then
                lbl022BT4Menu.Text = lbl022BT4Menu.Text & " " & My.Application.Info.Version.Build.ToString("00")
            Else
                lbl022BT4Menu.Text = lbl022BT4Menu.Text & "  "
            End If

            'システムメニュー（×ボタン）を非表示

            Dim SC_CLOSE As Integer = &HF060
            Dim MF_BYCOMMAND As Integer = &H0
            ' With MF_BYCOMMAND, RemoveMenu treats SC_CLOSE as a command id rather than a
            ' position. Removing it disables the title-bar close button, so the form is closed
            ' through btn012 or F12 instead.
            Dim hMenu As IntPtr = GetSystemMenu(Me.Handle, 0)
            RemoveMenu(hMenu, SC_CLOSE, MF_BYCOMMAND)

            'ログインボタンイメージ設定
            btn030BT4Menu.BackgroundImage = ctlBmp.getBmp(clsBmp.Enum_BmpType.Login)
            btn030BT4Menu.BackgroundImageLayout = ImageLayout.None


            '環境定義ファイルオブジェクトの取得
            Dim cfg As New clsConfig
            ' ctlConfigData must be set here, before any clsDB or clsLog below is created from it.
            ctlConfigData = cfg.getConfig

            'エラーがない場合
            If startUpErr = 0 Then
                'MSGマスタから全てのデータを取得
                If ctlMsg.setData = -1 Then
                    startUpErr = 2
                End If
            End If

            ' Created whatever startUpErr is. Both close callbacks are registered with it before
            ' any program can be started.
            ctlMenu = New clsMenuCtrl

            'フォームクローズ時のCALLBACK用デリゲート作成
            frmClosePtr = New frmCloseDelegate(AddressOf Me.frmClose)

            'フォームクローズ時のCALLBACK用デリゲート作成
            ctlMenu.setPtr(frmClosePtr)

            '特別フォームクローズ時のCALLBACK用デリゲート作成
            frmSpeClosePtr = New frmSpeCloseDelegate(AddressOf Me.frmSpeClose)

            ctlMenu.setSpePtr(frmSpeClosePtr)

            ctlSpecialBtn = New clsSpecialButton
            ' Registers the special buttons with ctlSpecialBtn, so LogoffProc can count the
            ' programs started from them.
            InitSpeBtn()

            '環境定義ファイル読込
            If startUpErr = 0 Then
                ' The log is only started when no error has occurred. After a failed mutex or
                ' message load, logPtr therefore remains Nothing.
                ctlLog = New clsLog
                logMode = getXMLlogMode()
                With ctlLog
                    .setLogDir(ctlConfigData.LogDir)         'ログ出力フォルダ設定
                    .setStartupDir(Application.StartupPath)  'スタートアップフォルダ設定
                    logPtr = .getLogPtr                      'ログ書込み用デリゲート取得
                    ctlMenu.setLogPtr(logPtr)                'ログ書込み用デリゲート設定
                    setLogPtr(logPtr)                        'ログ書込み用デリゲート設定
                    .logStart()                              'ログ出力開始
                End With
            End If

            If startUpErr = 0 Then
                'DBのバージョンが正しいか
                vDB = getDbVersion()
                ' vBase is the assembly version and vDB the database row. Only equal versions
                ' leave startUpErr at 0.
                Select Case vBase.CompareTo(vDB)
                    Case Is > 0
                        startUpErr = 6
                    Case Is < 0
                        startUpErr = 7
                    Case Else
                        'OK
                End Select
            End If

            ' Close raises FormClosing, which skips logoff and cleanup because startUpErr is
            ' nonzero here.
            If startUpErr <> 0 Then
                '何かしらエラーが発生している場合はエラーメッセージを表示して終了
                Dim errMsg As String = getMsgErr()
                If errMsg Is Nothing Then
                    MessageBox.Show(clsMsg.getMessageShare(Me.Name, startUpErr))
                Else
                    MessageBox.Show(clsMsg.getMessageShare(Me.Name, startUpErr) + vbCrLf + vbCrLf + getMsgErr)
                End If
                Call Close()
                Exit Sub
            End If


            ' Invoke runs the log delegate synchronously on the UI thread with these arguments.
            Invoke(logPtr, logLevel.logALL, "-", "-", "病歴大将Ｖ４起動", "-", "-", "正常起動")        '「BT4Menu」起動ログの書き込み

            ' The shared management row is checked and inserted before this host's own row is
            ' replaced.
            Call insMngementStatus()      '起動状況管理に管理レコードを追加

            Call insStartStatus()      '起動状況管理に情報を追加

            Call SetEnable(1)

            Call dspHospName()

            '初期フォーカスセット
            txt004BT4Menu.Focus()

        Catch ex As Exception
            ' Message number 4 is used for any unexpected exception during startup.
            MessageBox.Show(clsMsg.getMessageShare(Me.Name, 4) + vbCrLf + vbCrLf + ex.Message)
            LoadShownErrorFlg = True
            Close()
            Exit Sub
        Finally
            If ctlBmp IsNot Nothing Then
                ctlBmp = Nothing
            End If
            If vBase IsNot Nothing Then
                vBase = Nothing
            End If
            If vDB IsNot Nothing Then
                vDB = Nothing
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Cleanup runs only after a complete startup, since otherwise logPtr and the status rows may
    ''' not exist. Logging off first clears XTM_USER.LOGIN_FLG for the user. If LogoffProc returns
    ''' False because programs are still open, the close is cancelled.
    ''' </summary>
    Private Sub BT4Menu_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Not LoadShownErrorFlg AndAlso startUpErr = 0 Then

                Invoke(logPtr, logLevel.logALL, "-", "-", "BT4Menu_FormClosing", "-", "-", "画面クローズ時の処理 START")
                If loginFlg Then

                    'ログインフラグがONならログオフ処理実行
                    If Not LogoffProc(True) Then e.Cancel = True : Exit Sub

                End If

                'ログ終了処理
                LogEndProc()

                '起動状況管理の情報を削除
                delStartStatus()

            End If
        Catch ex As Exception
            MessageBox.Show(clsMsg.getMessageShare(Me.Name, 5) + vbCrLf + vbCrLf + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The actual work is in LoginProc, which pressing Enter in the password box also reaches.
    ''' </summary>
    Private Sub btn010BT4Menu_Click(sender As Object, e As EventArgs) Handles btn010BT4Menu.Click

        Try

            Invoke(logPtr, logLevel.logALL, "-", "-", "btn010BT4Menu_Click", "-", "-", "『ログインボタン』押下 START")
            LoginProc()

        Catch ex As Exception
            MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0007") + vbCrLf + vbCrLf + ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Click handler attached to every generated menu button by addBtnInf. The button name encodes
    ''' the assembly and the function code. It reads ctlMenuBtn, so it is only usable after a login
    ''' has built the menu.
    ''' </summary>
    Private Sub cmdButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'ログイン有り前提

        '対象の機能をモジュール名.クラス名.メソッドの型にして実行

        Dim btnID As String
        Dim ctlName As String
        Dim methodName As String

        ' LoginProc builds names as btn + DLL_CD + _ + FNC_CD. Removing the three-character prefix
        ' and splitting at the first underscore turns btnABC_XYZ01 into ctlName ABC and methodName
        ' XYZ01.
        btnID = CType(sender, Button).Name.Remove(0, 3)
        ctlName = btnID.Substring(0, btnID.IndexOf("_"))
        methodName = btnID.Substring(btnID.IndexOf("_") + 1)

        Dim asm As System.Reflection.Assembly = Nothing
        Dim ret As Boolean = True
        Dim tabIdx As Object
        Dim cmdIdx As Object
        Dim tabText As String
        Dim cmdText As String
        Dim prdNo As String
        Dim prdNm As String


        ' TabIndex packs the tab and the button position. If getGrpStartNo returned 100, TabIndex
        ' 203 would give tab 2 and button 3. This decoding relies on the button index staying
        ' below getGrpStartNo, which the per-tab cap in LoginProc keeps.
        tabIdx = CType(sender, Button).TabIndex \ ctlMenuBtn.getGrpStartNo
        cmdIdx = CType(sender, Button).TabIndex Mod ctlMenuBtn.getGrpStartNo
        tabText = tab016BT4Menu.SelectedTab.Text
        cmdText = ctlMenuBtn.getFuncName(tabIdx, cmdIdx)
        prdNo = ctlMenuBtn.getPrdNo(tabIdx, cmdIdx)
        prdNm = ctlMenuBtn.getPrdNm(tabIdx, cmdIdx)

        ' The button stays disabled while its program runs. frmClose re-enables it when the
        ' program reports back through the callback.
        CType(sender, Button).Enabled = False

        Try

            Invoke(logPtr, logLevel.logALL, ctlName, methodName, "grpBttonClick", tabText, cmdText, "『業務ボタン』押下 START")

            ' The Catch below checks whether asm is Nothing. That decides between S0004 (assembly
            ' not loaded) and S0005 (method failed in a loaded assembly).
            asm = ctlMenu.loadAsm(ctlName) 'アセンブリロード（ここでは特にエラーとしない）

            ret = ctlMenu.displayPG(asm, ctlName, methodName, tabText, cmdText, tabIdx, cmdIdx, prdNo, prdNm)


        Catch ex As Exception

            ' Red marks a button whose program could not be loaded or started.
            CType(sender, Button).BackColor = Color.Red

            ' A failure while writing the error log is swallowed, so the user still gets the
            ' message box below.
            Try
                'アセンブリがロードできないのは機能追加が行われていないと考えられるため、１件エラーとして処理継続
                putErrorLog(ctlName, methodName, "grpBttonClick", tabText, cmdText, ex.Message + vbCrLf + ex.StackTrace)
            Catch ex2 As Exception
            End Try

            If asm Is Nothing Then
                MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0004", New String() {ctlName, ex.Message}))
            Else
                MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0005", New String() {ctlName, methodName, ex.Message}))
            End If
            Exit Sub
        End Try

        Exit Sub


    End Sub
    ''' <summary>
    ''' LogoffProc refuses to log off while programs started from this menu are still running.
    ''' </summary>
    Private Sub btn011BT4Menu_Click(sender As Object, e As EventArgs) Handles btn011BT4Menu.Click

        Try

            Invoke(logPtr, logLevel.logALL, "-", "-", "btn011BT4Menu_Click", "-", "-", "『ログオフボタン』押下 START")
            LogoffProc()
        Catch ex As Exception
            MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0001") + vbCrLf + vbCrLf + ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Close raises FormClosing, which performs the logoff when a user is logged in.
    ''' </summary>
    Private Sub btn012BT4Menu_Click(sender As Object, e As EventArgs) Handles btn012BT4Menu.Click

        Try

            Invoke(logPtr, logLevel.logALL, "-", "-", "btn012BT4Menu_Click", "-", "-", " 『終了（Ｆ１２）ボタン』押下 START")
            Close()
        Catch ex As Exception
            MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0001") + vbCrLf + vbCrLf + ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Selecting the password box text when the ID box loses focus means a newly typed password
    ''' replaces any previous one.
    ''' </summary>
    Private Sub txt004BT4Menu_LostFocus(sender As Object, e As EventArgs) Handles txt004BT4Menu.LostFocus
        Try

            txt007BT4Menu.SelectAll()

        Catch ex As Exception
            MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0001") + vbCrLf + vbCrLf + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Enter acts like Tab across the ID box, the password box and the tab control, and Shift+Enter
    ''' moves backwards. In the editable password box, Enter logs in instead. Setting Handled stops
    ''' the default Enter processing.
    ''' </summary>
    Private Sub BT4Menu_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles tab016BT4Menu.KeyDown, txt004BT4Menu.KeyDown, txt007BT4Menu.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                Invoke(logPtr, logLevel.logALL, "-", "-", "Enter_KeyDown", "-", "-", " ログインＩＤ＆パスワード入力でのキーダウン START")
                Select Case DirectCast(sender, Control).Name
                    Case txt007BT4Menu.Name
                        'パスワード入力の場合、TabKey等の処理は行わずApplyする
                        If Not DirectCast(sender, TextBox).ReadOnly Then
                            Call LoginProc()
                        Else
                            ' After login the password box is read-only, so Enter only moves
                            ' focus.
                            Call ProcessTabKey(Not e.Shift)
                        End If

                        e.Handled = True
                    Case Else
                        Call ProcessTabKey(Not e.Shift)
                        e.Handled = True
                End Select

            End If
        Catch ex As Exception
            MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0001") + vbCrLf + vbCrLf + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Editable boxes get the active colour on entry. After login the boxes are read-only, so they
    ''' keep the inactive colour set by SetEnable(2).
    ''' </summary>
    Private Sub txtMenu_Enter(sender As Object, e As EventArgs) Handles txt004BT4Menu.Enter, txt007BT4Menu.Enter
        Try
            If DirectCast(sender, TextBox).ReadOnly = False Then
                DirectCast(sender, TextBox).BackColor = CST_ACTIVE_BACK_COLOR
            End If

        Catch ex As Exception
            MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0001") + vbCrLf + vbCrLf + ex.Message)
        End Try
    End Sub

    Private Sub txtBT4Menu_Leave(sender As Object, e As EventArgs) Handles txt004BT4Menu.Leave, txt007BT4Menu.Leave
        ' An unassigned Color equals Color.Empty, so leaving an editable box restores its default
        ' background.
        Dim bc As Color
        Try
            If DirectCast(sender, TextBox).ReadOnly = False Then
                DirectCast(sender, TextBox).BackColor = bc
            End If
        Catch ex As Exception
            MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0001") + vbCrLf + vbCrLf + ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Draws the tab headers by hand. The origin is moved to the centre of the header, so text
    ''' centred at (0,0) lands in the middle. The selected tab uses 22-point bold and the others
    ''' 20-point regular.
    ''' </summary>
    Private Sub tab016BT4Menu_DrawItem(sender As Object, e As DrawItemEventArgs) Handles tab016BT4Menu.DrawItem
        Dim tc As TabControl = DirectCast(sender, TabControl)
        Dim tp As TabPage = tc.TabPages.Item(e.Index)
        Dim g As Graphics = e.Graphics
        Try
            Using sb As SolidBrush = New SolidBrush(tp.ForeColor), sf As StringFormat = New StringFormat(StringFormat.GenericDefault)
                sf.Alignment = StringAlignment.Center
                sf.LineAlignment = StringAlignment.Center
                g.TranslateTransform(e.Bounds.X + e.Bounds.Width \ 2, e.Bounds.Y + e.Bounds.Height \ 2)
                Dim fnt As Font = Nothing
                If tab016BT4Menu.SelectedIndex = e.Index Then
                    fnt = New Font("ＭＳ ゴシック", 22, FontStyle.Bold, GraphicsUnit.Point, &H80, False)
                Else
                    fnt = New Font("ＭＳ ゴシック", 20, FontStyle.Regular, GraphicsUnit.Point, &H80, False)
                End If
                g.DrawString(tp.Text, fnt, sb, 0, 0, sf)
                ' A new font is created for every draw and disposed here. The brush and string
                ' format are disposed by the Using block.
                fnt.Dispose()
            End Using
        Catch ex As Exception
            MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0001") + vbCrLf + vbCrLf + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shared handler for the two special buttons, password change and licence registration.
    ''' </summary>
    Private Sub btnSpeBT4Menu_Click(sender As Object, e As EventArgs) Handles btn028BT4Menu.Click, btn030BT4Menu.Click
        Try
            Invoke(logPtr, logLevel.logALL, "-", "-", "btnSpeBT4Menu_Click", "-", "-", "『特別業務機能ボタン』押下 START")
            cmdSpeButtonClick(DirectCast(sender, Button))
        Catch ex As Exception
            MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0001") + vbCrLf + vbCrLf + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' When the tab control itself holds focus after a tab change, focus moves on to the next
    ''' control with wrapping. That is normally the first button on the newly shown page.
    ''' </summary>
    Private Sub tab016BT4Menu_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tab016BT4Menu.SelectedIndexChanged
        Try
            Invoke(logPtr, logLevel.logALL, "-", "-", "tab016BT4Menu_SelectedIndexChanged", "-", "-", "タブが選択されたら START")

            If Me.ActiveControl.Name = tab016BT4Menu.Name Then
                Me.SelectNextControl(Me.ActiveControl, True, False, True, True)
            End If

        Catch ex As Exception
            MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0001") + vbCrLf + vbCrLf + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Registers each named special button that exists on the form. Names that find no control are
    ''' skipped without error.
    ''' </summary>
    Private Sub InitSpeBtn()
        Dim i As Integer
        Dim foundControl() As Control

        '***特別ボタンコントロール***
        Try
            For i = 1 To SpeBtnNm.Length - 1

                ' Searching nested controls finds buttons placed inside panels as well as those on
                ' the form itself.
                foundControl = Me.Controls.Find(SpeBtnNm(i), True)
                If foundControl.Length > 0 Then
                    ctlSpecialBtn.addRow(CType(foundControl(0), Button))
                End If
            Next
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Mode 0 is the startup lock, 1 the logged-out screen and 2 the logged-in menu. Mode 3 is a
    ''' login without activation, where only logoff and the licence button are offered. Mode 1 does
    ''' not clear ReadOnly on the text boxes; LogoffProc does that before calling it.
    ''' </summary>
    Private Sub SetEnable(ByVal mode As Integer)   'メニューの表示コントロール
        Try
            Select Case mode
                Case 0
                    btn010BT4Menu.Enabled = False
                    btn011BT4Menu.Enabled = False
                    btn012BT4Menu.Visible = True
                    btn012BT4Menu.Enabled = False
                    txt004BT4Menu.Enabled = False
                    txt007BT4Menu.Enabled = False
                    tab016BT4Menu.Visible = False
                    pnl013BT4Menu.Visible = False
                    btn028BT4Menu.Visible = False
                    lbl029BT4Menu.Visible = False
                    lbl006BT4Menu.Visible = True
                    btn030BT4Menu.Visible = False
                    lbl032BT4Menu.Visible = True
                    ' DoEvents repaints the locked state immediately, because the rest of Shown
                    ' runs synchronously on the UI thread.
                    Application.DoEvents()

                Case 1      'ログアウト時

                    btn010BT4Menu.Enabled = True
                    btn010BT4Menu.Visible = True
                    btn011BT4Menu.Enabled = False
                    btn011BT4Menu.Visible = False
                    btn012BT4Menu.Visible = True
                    btn012BT4Menu.Enabled = True
                    txt004BT4Menu.Enabled = True
                    txt004BT4Menu.BackColor = Color.Empty
                    txt007BT4Menu.Enabled = True
                    txt007BT4Menu.BackColor = Color.Empty
                    tab016BT4Menu.Visible = False
                    pnl013BT4Menu.Visible = True
                    btn028BT4Menu.Visible = False
                    lbl029BT4Menu.Visible = False
                    lbl006BT4Menu.Visible = True
                    btn030BT4Menu.Visible = False
                    lbl031BT4Menu.Visible = False
                    lbl032BT4Menu.Visible = False


                Case 2      'ログイン後

                    btn010BT4Menu.Enabled = False
                    btn010BT4Menu.Visible = False
                    btn011BT4Menu.Enabled = True
                    btn011BT4Menu.Visible = True
                    ' The end button is hidden while logged in. F12 then logs off instead of
                    ' closing the form.
                    btn012BT4Menu.Visible = False
                    btn012BT4Menu.Enabled = True
                    txt004BT4Menu.ReadOnly = True
                    txt004BT4Menu.BackColor = CST_INACTIVE_BACK_COLOR
                    txt007BT4Menu.ReadOnly = True
                    txt007BT4Menu.BackColor = CST_INACTIVE_BACK_COLOR
                    tab016BT4Menu.Visible = True
                    pnl013BT4Menu.Visible = False
                    btn028BT4Menu.Visible = True
                    lbl029BT4Menu.Visible = True
                    lbl006BT4Menu.Visible = False
                    btn030BT4Menu.Visible = False
                    lbl031BT4Menu.Visible = False
                    lbl032BT4Menu.Visible = False

                Case 3  'アクティベーションがかかっていない場合

                    btn010BT4Menu.Enabled = False
                    btn010BT4Menu.Visible = False
                    btn011BT4Menu.Enabled = True
                    btn011BT4Menu.Visible = True
                    btn012BT4Menu.Visible = False
                    btn012BT4Menu.Enabled = True
                    txt004BT4Menu.ReadOnly = True
                    txt004BT4Menu.BackColor = CST_INACTIVE_BACK_COLOR
                    txt007BT4Menu.ReadOnly = True
                    txt007BT4Menu.BackColor = CST_INACTIVE_BACK_COLOR
                    tab016BT4Menu.Visible = False
                    pnl013BT4Menu.Visible = False
                    btn028BT4Menu.Visible = False
                    lbl029BT4Menu.Visible = False
                    lbl006BT4Menu.Visible = True
                    ' btn030 starts XSY030F010, the licence registration entry in SpeFncCd, and is
                    ' shown only in this mode.
                    btn030BT4Menu.Visible = True
                    lbl031BT4Menu.Visible = True
                    lbl032BT4Menu.Visible = False

            End Select

        Catch ex As Exception
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Returns True when this process obtained the named mutex. WaitOne(0) does not wait, so a
    ''' second instance gets False at once. Any exception also yields False and is reported as
    ''' startup code 3. The mutex is not released in this form, so it stays held until the process
    ''' ends.
    ''' </summary>
    Private Function chkMutex() As Boolean
        chkMutex = True
        Try

            _mutex = New System.Threading.Mutex(False, _appName)

            'while it normally is infinite, let's not wait at all.
            If Not _mutex.WaitOne(0, False) Then
                chkMutex = False
            Else
                chkMutex = True
            End If

            '実行中はガベージコレクトされないようにする
            GC.KeepAlive(_mutex)
        Catch ex As Exception
            chkMutex = False
        End Try
    End Function

    ''' <summary>
    ''' Maps the DBGLOG setting to a log level by its position in the list: ERR gives 0, NRM gives 1
    ''' and DBG gives 2. The comparison is case-sensitive. A missing or unmatched value keeps
    ''' logNML.
    ''' </summary>
    Private Function getXMLlogMode() As logLevel
        Dim lmstr As Integer = logLevel.logNML
        Dim lms() As String
        Dim dbgLog As String

        lms = New String() {"ERR", "NRM", "DBG"} 'ログモードリスト
        dbgLog = ctlConfigData.DBGLOG
        Try

            If dbgLog IsNot Nothing Then
                For idx As Integer = 0 To lms.Length - 1
                    If dbgLog.Equals(lms(idx)) Then
                        lmstr = idx
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            Throw
        Finally
            lms = Nothing
        End Try

        Return lmstr
    End Function
    ''' <summary>
    ''' Reads the version row with ID 1. When no row exists, a default clsVersion is returned and
    ''' the comparison in Shown decides whether that counts as a mismatch. The Finally only clears
    ''' locals after the return value has been taken.
    ''' </summary>
    Private Function getDbVersion() As clsVersion
        Dim vDB As clsVersion = Nothing
        Dim lst As ArrayList = Nothing
        Dim ret As Long = 0

        Try
            lst = New ArrayList
            Using udb As New clsDB(ctlConfigData, False)
                With udb
                    Call .setSQL("SELECT ID,MEG_VER,MIN_VER,REV_VER,BLD_VER,REMARKS FROM XTM_VERSION WHERE ID='1'", False)
                    ret = .execQuery(GetType(datVersion), lst, True)
                End With
            End Using
            If ret > 0 Then
                vDB = New clsVersion(CType(lst(0), datVersion))
            Else
                vDB = New clsVersion
            End If

            Return vDB

        Catch ex As Exception
            Throw
        Finally
            vDB = Nothing
            lst = Nothing
        End Try
    End Function

#Region "ログイン関連"
    ''' <summary>
    ''' Login proceeds in stages: require an ID and password, reload environment settings, require
    ''' at least one valid product licence, decide whether this host is activated, and authenticate.
    ''' It then builds the menu, purges old lending-preparation rows and checks the password's age.
    ''' An unactivated host can still log in, into mode 3.
    ''' </summary>
    Private Sub LoginProc()
        Dim prdID As Integer = -1
        Dim actFlg As Boolean = False
        Dim arMnData As ArrayList = Nothing     '   メニューデータ
        Dim arLiData As ArrayList = Nothing     '   ライセンスデータ
        Dim grpNo As Integer = 0
        Dim tabID As Integer = -1
        Dim max As Integer = -1
        Dim maxCnt As Integer = 0
        Dim wkMnData As datBT4MenuMenu = Nothing
        Dim tmpPage As TabPage
        Dim htUse As Hashtable = Nothing
        Dim dtblsummary As DataTable
        Dim strPwdUpdDt As String = Nothing
        Dim passUpdDt As Date = Nothing
        Dim IsSuccess1 As Boolean
        Try

            Invoke(logPtr, logLevel.logDBG, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "ログイン処理 START")

            ' Both boxes must be non-empty before any database access. The same message as a
            ' failed authentication is shown.
            If String.IsNullOrEmpty(txt004BT4Menu.Text) OrElse String.IsNullOrEmpty(txt007BT4Menu.Text) Then
                Invoke(logPtr, logLevel.logDBG, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "ID/PWDの入力なし")
                MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0003"))
                Exit Sub
            End If

            htUse = New Hashtable


            Using db As New clsDB(ctlConfigData, False)
                Dim envCls As clsEnv = New clsEnv
                ctlEnvData = Nothing
                ' Environment settings are reread on every login, so values such as the password
                ' change term are current.
                ctlEnvData = envCls.getEnv(db)
                envCls = Nothing

                '使用していいライセンスが存在すること
                arLiData = getLicense(db)

                If arLiData Is Nothing OrElse arLiData.Count = 0 Then
                    'ライセンスが１件もないとログインできない
                    MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0014"))
                    Exit Sub
                End If

                Invoke(logPtr, logLevel.logDBG, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "ライセンスOK")

                ' An ID of four Z characters, in either case, entered while Alt is held sets
                ' actFlg directly. Any other ID needs setActivation to find a valid activation row
                ' for this host.
                If Me.txt004BT4Menu.Text.ToUpper() = StrDup(4, "Z") AndAlso (ModifierKeys And Keys.Alt) = Keys.Alt Then
                    actFlg = True
                Else
                    'インストール端末管理に登録されているか確認
                    If setActivation(db) <> -1 Then
                        actFlg = True
                    End If
                End If

                Me.SuspendLayout()
                Try
                    '登録されていれば次へ
                    If actFlg Then
                        arMnData = New ArrayList
                        If Me.txt004BT4Menu.Text.ToUpper() = StrDup(4, "Z") AndAlso (ModifierKeys And Keys.Alt) = Keys.Alt Then
                            ' This query lists every function with REQ_ACTIVATION 0 and no hash,
                            ' so the activation filter in the loop below never skips a row.
                            Call db.setSQL("SELECT F.FNC_NO,F.FNC_CD,F.FNC_NM,F.PRD_NO,P.PRD_NM,F.DLL_CD,F.ICON_ID,null as HASH_CD,null as HOST_NM,0 as REQ_ACTIVATION FROM (XTM_FUNCTION F INNER JOIN XTM_PRODUCT P ON F.PRD_NO=P.PRD_NO) ORDER BY P.DSPORDER,P.PRD_NO,F.DSPORDER,F.FNC_NO", False)
                        Else
                            ' The left join keeps a product that needs activation only when this
                            ' host has an activation row for it; the WHERE drops the rest.
                            ' Ordering by product first keeps each product's functions contiguous,
                            ' which the tab-building loop relies on.
                            Call db.setSQL("SELECT F.FNC_NO,F.FNC_CD,F.FNC_NM,F.PRD_NO,P.PRD_NM,F.DLL_CD,F.ICON_ID,A.HASH_CD,A.HOST_NM,P.REQ_ACTIVATION FROM ((XTM_FUNCTION F INNER JOIN XTM_PRODUCT P ON F.PRD_NO=P.PRD_NO) LEFT JOIN XTM_ACTIVATION A ON P.PRD_NO=A.PRD_NO AND P.REQ_ACTIVATION=1 AND A.HOST_NM=@HOST_NM) WHERE NOT(P.REQ_ACTIVATION=1 AND A.HOST_NM IS NULL) ORDER BY P.DSPORDER,P.PRD_NO,F.DSPORDER,F.FNC_NO", False)
                            Call db.setParam("@HOST_NM", 5)
                            Call db.setVal("@HOST_NM", CST_HOST_NM, False)
                        End If

                        max = db.execQuery(GetType(datBT4MenuMenu), arMnData, True)

                        ''ユーザー登録を行う開始''
                        If startLoginUser(db, actFlg, arMnData, arLiData) = -1 Then Exit Sub


                        ' Reaching here means startLoginUser returned 0, so the user is
                        ' authenticated and loginFlg is already True.
                        Invoke(logPtr, logLevel.logDBG, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "ログインOK")

                        ''ユーザー登録を行う終了''

                        ctlMenuBtn = New clsMenuButton

                        'メニューボタンのパネルサイズをcontorls()(0)から取得して設定

                        ctlMenuBtn.setPnlWidth(tab016BT4Menu.TabPages(0).Size.Width)


                        ' Rows are skipped when their product is not in the licence list, or when
                        ' activation is required and chkHash rejects the host hash. A new PRD_NO
                        ' starts a new row and tab with button 0. Later functions of the same
                        ' product add buttons while maxCnt stays within getGrpStartNo - 1, and any
                        ' further functions are dropped.
                        For Each wkMnData In arMnData


                            'ライセンスを採用してるかチェック
                            If arLiData.IndexOf(wkMnData.PRD_NO) = -1 Then Continue For
                            If wkMnData.REQ_ACTIVATION = "1" AndAlso Not chkHash(wkMnData.HASH_CD, wkMnData.PRD_NO, wkMnData.HOST_NM) Then Continue For

                            '機能単位でヘッダとボタンを作成
                            'ヘッダ単位に行作成
                            If prdID <> wkMnData.PRD_NO Then

                                maxCnt = 0
                                prdID = wkMnData.PRD_NO


                                ' addRow returns the new row index, which is also used as the
                                ' index of the tab page.
                                tabID = ctlMenuBtn.addRow   '行作成
                                grpNo = 0
                                maxCnt += 1
                                'ボタンプロパティにシート識別子と申請プログラムクラス名を指定
                                ctlMenuBtn.addBtnInf(tabID, "btn" & wkMnData.DLL_CD & "_" & wkMnData.FNC_CD,
                                                         wkMnData.FNC_NM.Replace("'CRLF'", vbCrLf),
                                                         clsSysMst.getUseFlg(wkMnData.FNC_NO - 1),
                                                         wkMnData.PRD_NO,
                                                         wkMnData.PRD_NM,
                                                         AddressOf cmdButtonClick, wkMnData.ICON_ID)

                                'シートを作成してシートの名称にシート識別子を設定
                                '新しい段の場合に、タブページ追加
                                If tabID > tab016BT4Menu.TabPages.Count - 1 Then
                                    ' Existing pages are reused; LogoffProc keeps page 0. A page
                                    ' is added only when tabID points past the current last page.
                                    tmpPage = New TabPage
                                    tmpPage.Name = wkMnData.PRD_NO
                                    tmpPage.Text = wkMnData.PRD_NM
                                    tmpPage.AutoScroll = True
                                    tab016BT4Menu.TabPages.Add(tmpPage)
                                End If

                                '前回と違うタブの場合にプロダクト名、プロダクト識別子をシートに設定
                                If tab016BT4Menu.TabPages(tabID).Name <> CStr(tabID) Then
                                    tab016BT4Menu.TabPages(tabID).Name = CStr(tabID)  '通番文字をセットしていないと起動時にエラー
                                End If
                                ' The tab text is refreshed for reused pages too, so page 0 shows
                                ' the first product's name instead of any earlier text.
                                tab016BT4Menu.TabPages(tabID).Text = wkMnData.PRD_NM


                                'シートにボタンコントロールを追加
                                tab016BT4Menu.TabPages(tabID).Controls.Add(ctlMenuBtn.getButton(tabID, grpNo))
                                tab016BT4Menu.TabPages(tabID).Font = New Drawing.Font("ＭＳ ゴシック", 22)
                                ' The htUse key is the page name plus the button name, so page 0
                                ' and btnABC_XYZ01 give 0btnABC_XYZ01. The value is the use flag
                                ' for FNC_NO - 1, read later to drop pages with no usable button.
                                ' Hashtable.Add throws if the same key comes twice.
                                htUse.Add(tab016BT4Menu.TabPages(tabID).Name + ctlMenuBtn.getButton(tabID, grpNo).Name, clsSysMst.getUseFlg(wkMnData.FNC_NO - 1))

                            Else

                                maxCnt += 1
                                ' The first button sets maxCnt to 1, so a product gets at most
                                ' getGrpStartNo - 1 buttons. With 100, that is 99 buttons,
                                ' numbered 0 to 98.
                                If maxCnt <= ctlMenuBtn.getGrpStartNo - 1 Then
                                    grpNo += 1
                                    ctlMenuBtn.addBtnInf(tabID, "btn" & wkMnData.DLL_CD & "_" & wkMnData.FNC_CD,
                                                         wkMnData.FNC_NM.Replace("'CRLF'", vbCrLf),
                                                         clsSysMst.getUseFlg(wkMnData.FNC_NO - 1),
                                                         wkMnData.PRD_NO,
                                                         wkMnData.PRD_NM,
                                                         AddressOf cmdButtonClick, wkMnData.ICON_ID)
                                    If tab016BT4Menu.TabPages(tabID).Name <> CStr(tabID) Then
                                        tab016BT4Menu.TabPages(tabID).Name = CStr(tabID)  '通番文字をセットしていないと起動時にエラー
                                    End If
                                    tab016BT4Menu.TabPages(tabID).Controls.Add(ctlMenuBtn.getButton(tabID, grpNo))
                                    tab016BT4Menu.TabPages(tabID).Font = New Drawing.Font("ＭＳ ゴシック", 22)
                                    htUse.Add(tab016BT4Menu.TabPages(tabID).Name + ctlMenuBtn.getButton(tabID, grpNo).Name, clsSysMst.getUseFlg(wkMnData.FNC_NO - 1))
                                End If

                            End If

                        Next

                    Else


                        'ユーザー登録を行う終了''
                        If startLoginUser(db, actFlg) = -1 Then Exit Sub
                        Invoke(logPtr, logLevel.logDBG, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "ログインOK")

                    End If

                    With db
                        ' arMnData is reused here to hold the first non-empty hospital name in
                        ' XTM_PRODUCT, by product number, for lbl029. The label stays empty if no
                        ' product has one.
                        lbl029BT4Menu.Text = Nothing
                        arMnData = Nothing
                        arMnData = New ArrayList
                        Call .setSQL("SELECT TOP 1 HSP_NM FROM XTM_PRODUCT WHERE HSP_NM IS NOT NULL ORDER BY PRD_NO ASC", False)
                        .execQuery(GetType(datBT4MenuLicHspName), arMnData, True)
                        If arMnData IsNot Nothing AndAlso arMnData.Count > 0 Then
                            lbl029BT4Menu.Text = CType(arMnData(0), datBT4MenuLicHspName).HSP_NM
                        End If


                        ' Purges lending-preparation rows at each login. The bound is R, then the
                        ' yyMM of the date two months back, then -9999. String comparison removes
                        ' every slip code that sorts at or below that bound. The count query only
                        ' avoids issuing the DELETE when nothing qualifies.
                        dtblsummary = New DataTable
                        Call .setSQLDa("SELECT COUNT(PATIENT_NO) AS CNT FROM MTI_LENDPREPARE WHERE SLIP_CD <= @SLIP_CD", False)
                        Call .setParamDa("@SLIP_CD", 5)
                        Call .setValDa("@SLIP_CD", "R" & Now.AddMonths(-2).ToString("yyMM") & "-9999")
                        Call .execQueryDa(dtblsummary)
                        If dtblsummary IsNot Nothing AndAlso dtblsummary.Rows.Count > 0 AndAlso CType(dtblsummary.Rows(0)("CNT").ToString, Integer) > 0 Then
                            Call .setSQL("DELETE FROM MTI_LENDPREPARE WHERE SLIP_CD <= @SLIP_CD", False)
                            Call .setParam("@SLIP_CD", 5)
                            Call .setVal("@SLIP_CD", "R" & Now.AddMonths(-2).ToString("yyMM") & "-9999")
                            Call .execNonQuery()
                        End If

                    End With

                    'ログイン済みとする
                    max = 1
                    ' The logged-in layout is applied even when no menu will be drawn. The check
                    ' below then switches to mode 3 in that case.
                    SetEnable(2)

                    ' maxCnt stays 0 when no menu row passed the licence and hash filters. It is
                    ' also 0 on an unactivated login. Both cases end in mode 3.
                    If actFlg AndAlso maxCnt > 0 Then
                        'メニューボタンのパネル作成
                        ctlMenuBtn.dspCmd()

                        'タブ選択
                        If Me.tab016BT4Menu.TabPages.Count > 0 Then


                            '権限のないシートを削除
                            '   タブメニューから権限のない機能を使用できないようにするには
                            '   メニュー以外で機能を呼び出されないようにする事が必要

                            For Each tp As TabPage In Me.tab016BT4Menu.TabPages
                                ' A page is kept only when at least one of its buttons has the Use
                                ' flag in htUse. Pages with none are removed, so their functions
                                ' cannot be reached from the menu.
                                Dim selectFlg As Boolean = False
                                For Each cmd As Button In tp.Controls
                                    If htUse(tp.Name + cmd.Name) = Enum_Chk.Use Then
                                        selectFlg = True
                                        Exit For
                                    End If
                                Next

                                If Not selectFlg Then
                                    Me.tab016BT4Menu.TabPages.Remove(tp)
                                End If
                            Next

                            ' Focus lands on the first button of the first remaining page. This
                            ' requires at least one page to have survived the removal above.
                            tab016BT4Menu.TabPages(0).Controls(0).Focus()

                        End If

                        ' The password age check is skipped for CST_ADMIN_USER, compared without
                        ' regard to case.
                        If Not CST_ADMIN_USER.Equals(Me.txt004BT4Menu.Text, StringComparison.CurrentCultureIgnoreCase) Then
                            passUpdDt = getPassUpdDt(db)
                            strPwdUpdDt = ctlEnvData.getEnv(datEnv.Enum_ENV.PwdChgTerm)

                            ' The term is a number of days from the environment settings; empty, 0
                            ' or non-numeric disables the check. For example, a term of 90 with
                            ' the last change 100 days ago gives a date 10 days in the past, so
                            ' the user is asked and OK opens the password change program. A
                            ' missing change date comes back as Date's default value and is
                            ' treated as overdue.
                            If Not String.IsNullOrEmpty(strPwdUpdDt) AndAlso Not strPwdUpdDt = "0" AndAlso IsNumeric(strPwdUpdDt) Then
                                If passUpdDt.AddDays(IIf(IsNumeric(strPwdUpdDt), CInt(strPwdUpdDt), 0)) < Date.Now Then
                                    IsSuccess1 = (MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0015"), "メッセージ", MessageBoxButtons.OKCancel, MessageBoxIcon.None, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.OK)
                                    If IsSuccess1 Then
                                        Call cmdSpeButtonClick(Enum_Spe.XSY040F010)
                                    End If
                                End If
                            End If

                        End If

                    Else
                        'ライセンスなしによるログイン
                        SetEnable(3)
                    End If

                Catch ex As Exception
                    ' Errors while building the menu are logged and shown here rather than
                    ' propagating to the button or key handler.
                    putErrorLog("-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", ex.Message)
                    MessageBox.Show(clsMsg.getMessageShare(Me.Name, 2) + vbCrLf + vbCrLf + ex.Message)
                    Exit Sub
                Finally
                    ' ResumeLayout(False) resumes layout without forcing an immediate layout pass.
                    Me.ResumeLayout(False)
                    If arMnData IsNot Nothing Then
                        arMnData.Clear()
                    End If
                    arMnData = Nothing
                    htUse = Nothing
                End Try

            End Using

        Catch ex As Exception
            Throw
        Finally
            arLiData = Nothing
        End Try


    End Sub


    ''' <summary>
    ''' Returns 0 when this host has an activation row whose hash passes chkHash and no product has
    ''' more activation rows than its LIC_NUM. Returns -1 when no row passes, or when any product is
    ''' over-allocated (for example LIC_NUM 3 with 4 activation rows). The first passing row decides
    ''' the result. The count covers activation rows of all hosts, not only this one.
    ''' </summary>
    Private Function setActivation(ByVal db As clsDB) As Integer
        Dim ret As Integer = -1
        Dim recRow As DataRow

        Try

            Invoke(logPtr, logLevel.logDBG, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "インストール端末管理に登録されているか確認 START")
            ' メッセージの変更
            Me.lbl031BT4Menu.Text = CST_MSG_NONACT
            Using recData As New DataTable, cntData As New DataTable
                With db
                    Call .setSQLDa(" SELECT PRD_NO, HASH_CD FROM XTM_ACTIVATION WHERE HOST_NM=@HOST_NM", False)
                    Call .setParamDa("@HOST_NM", 5)
                    Call .setValDa("@HOST_NM", CST_HOST_NM)
                    Call .execQueryDa(recData)

                    If recData IsNot Nothing AndAlso recData.Rows.Count > 0 Then

                        'ライセンスがOKならTRUEになる
                        For Each recRow In recData.Rows

                            If chkHash(recRow("HASH_CD").ToString, recRow("PRD_NO").ToString, CST_HOST_NM) Then

                                'ライセンスマスタにある製品のうち、
                                ' PRD_NO=XTM_ACTIVATION.PRD_NOの製品数（PRD_CNT）がライセンスマスタにある総数（LIC_NUM）
                                'より小さければアクティベーションはOK
                                .setSQLDa(" SELECT A.PRD_NO FROM XTM_PRODUCT AS A INNER JOIN (SELECT PRD_NO, COUNT(*) AS PRD_CNT FROM XTM_ACTIVATION GROUP BY PRD_NO) AS B ON A.PRD_NO=B.PRD_NO AND A.LIC_NUM<B.PRD_CNT", False)
                                Call .execQueryDa(cntData)
                                If cntData IsNot Nothing AndAlso cntData.Rows.Count > 0 Then
                                    ' メッセージの変更
                                    Me.lbl031BT4Menu.Text = CST_MSG_ERRACT
                                    MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0024"))
                                    Return ret

                                Else
                                    Return 0
                                End If


                            End If

                        Next

                    End If

                End With
            End Using

        Catch ex As Exception
            Throw
        Finally
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Returns the last password change date of the typed user ID, or Nothing (Date's default
    ''' value) when no row matches.
    ''' </summary>
    Private Function getPassUpdDt(ByVal db As clsDB) As Date

        Dim recData As ArrayList = Nothing

        Try

            Invoke(logPtr, logLevel.logDBG, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "パスワード更新日を取得する START")

            recData = New ArrayList

            With db
                Call .setSQL("SELECT LASTPASSWDUPD_DT FROM XTM_USER  WHERE USER_CD=@USER_CD", False)
                Call .setParam("@USER_CD", 5)
                Call .setVal("@USER_CD", Me.txt004BT4Menu.Text)
                Call .execQuery(GetType(datBT4MenuUserPass), recData, True)

                If recData IsNot Nothing AndAlso recData.Count > 0 Then
                    Return (CType(recData(0), datBT4MenuUserPass).LASTPASSWDUPD_DT)
                Else
                    Return Nothing
                End If

            End With

        Catch ex As Exception
            Throw
        Finally
            recData = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns the PRD_NO of each XTM_PRODUCT row whose HASH_CD is present and passes chkHash over
    ''' the product number, activation flag, licence count and licence period. An unset start or end
    ''' date (Date.MinValue) is passed as Nothing, otherwise as yyyy/MM/dd. Each product is logged
    ''' as OK or NG. The result may be empty but is never Nothing.
    ''' </summary>
    Private Function getLicense(ByVal db As clsDB) As ArrayList
        Dim recData As ArrayList = Nothing
        Dim retArray As ArrayList = Nothing                      'DB検索結果格納オブジェクト
        Dim rec As datBT4MenuProduct
        Try

            Invoke(logPtr, logLevel.logDBG, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "製品が正しく登録できている製品一覧を返す（製品ＮｏのＡｒｒａｙＬｉｓｔ） START")


            recData = New ArrayList
            retArray = New ArrayList

            With db
                Call .setSQL("SELECT PRD_NO, REQ_ACTIVATION, LIC_NUM, HASH_CD, PRD_START_DT, PRD_END_DT FROM XTM_PRODUCT", False)
                Call .execQuery(GetType(datBT4MenuProduct), recData, True)

                If recData IsNot Nothing AndAlso recData.Count > 0 Then

                    For Each rec In recData
                        If String.IsNullOrEmpty(rec.HASH_CD) OrElse Not chkHash(rec.HASH_CD, rec.PRD_NO, rec.REQ_ACTIVATION, rec.LIC_NUM, IIf(rec.PRD_START_DT.Equals(Date.MinValue), Nothing, rec.PRD_START_DT.ToString("yyyy/MM/dd")), IIf(rec.PRD_END_DT.Equals(Date.MinValue), Nothing, rec.PRD_END_DT.ToString("yyyy/MM/dd"))) Then
                            'NG

                            Invoke(logPtr, logLevel.logALL, "-", "-", "LicenseCheck", "-", "-", rec.PRD_NO & ":NG")

                        Else
                            'OK

                            Invoke(logPtr, logLevel.logALL, "-", "-", "LicenseCheck", "-", "-", rec.PRD_NO & ":OK")
                            retArray.Add(rec.PRD_NO)

                        End If


                    Next


                End If

                Return retArray

            End With

        Catch ex As Exception
            Throw
        Finally

            recData = Nothing

        End Try

    End Function

    ''' <summary>
    ''' Authenticates the typed ID and password and, on success, records the login. Returns 0 on
    ''' success and -1 otherwise. Refusals and caught errors show their own message, while declining
    ''' a forced login returns -1 silently. arMnData and arLiData are passed only on an activated
    ''' login, to require at least one licensed function the user may use.
    ''' </summary>
    Private Function startLoginUser(ByVal db As clsDB, ByVal actFlg As Boolean, Optional ByVal arMnData As ArrayList = Nothing, Optional ByVal arLiData As ArrayList = Nothing) As Integer
        Dim ret As Integer = -1
        ' The stored password is compared as the clsMisc.getSha1Hash value of CST_PASSWORD_CHAR
        ' followed by the typed text. The typed text itself is not sent in the query.
        Dim wkPwd As String = clsMisc.getSha1Hash(CST_PASSWORD_CHAR & txt007BT4Menu.Text)       'パスワード情報保持領域
        Dim recData As ArrayList = Nothing                'DB検索結果格納オブジェクト
        Dim data As datBT4MenuLogin = Nothing             'DBレコード用オブジェクト
        Dim nowDt As DateTime = DateTime.Now
        Dim result As Integer
        Dim useFlg As String
        Dim wkMn As datBT4MenuMenu
        Dim IsSuccess As Boolean = False
        Dim loginOk As Boolean
        Try


            Invoke(logPtr, logLevel.logDBG, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "ログインユーザ認証 START")

            ' ユーザーアカウントの問い合わせ
            recData = New ArrayList
            data = Nothing
            IsSuccess = False

            Try
                ' UPDLOCK, ROWLOCK and NOWAIT ask SQL Server to lock the matching user row for
                ' update without waiting. If another session holds the row, the query fails at
                ' once with a SqlException, handled below.
                Call db.setSQL(
                                "SELECT USER_CD,STAFF_NM,ENABLED_FLG,ENABLED_FLG2,ENABLED_FLG3,ENABLED_FLG4,ENABLED_FLG5, " &
                                "ENABLED_FLG6,ENABLED_FLG7,ENABLED_FLG8,ENABLED_FLG9,ENABLED_FLG10, " &
                                "ENABLED_FLG11,ENABLED_FLG12,ENABLED_FLG13,ENABLED_FLG14,ENABLED_FLG15, " &
                                "ENABLED_FLG16,ENABLED_FLG17,ENABLED_FLG18,ENABLED_FLG19,ENABLED_FLG20, " &
                                "DETAIL_FLG, LASTLOGIN_DT,LOGIN_FLG,LASTPASSWDUPD_DT FROM XTM_USER WITH(UPDLOCK,ROWLOCK,NOWAIT) " &
                                " LEFT JOIN XTM_STAFF ON USER_CD=STAFF_CD " &
                                " WHERE USER_CD=@LOGINID AND PASSWORD=@PWD", False)

                Call db.setParam("@LOGINID", 5)
                Call db.setParam("@PWD", 5)
                Call db.setVal("@LOGINID", txt004BT4Menu.Text)
                Call db.setVal("@PWD", wkPwd)
                result = db.execQuery(GetType(datBT4MenuLogin), recData, True)       'SQLを発行し、結果を受けとる

                ' アカウントの照合
                If result = 0 Then
                    'ユーザ認証失敗
                    MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0003"))
                    Invoke(logPtr, logLevel.logALL, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "ユーザー認証失敗（" & txt004BT4Menu.Text & ")")
                Else
                    'ユーザ認証成功
                    Invoke(logPtr, logLevel.logALL, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "ユーザー認証成功（" & txt004BT4Menu.Text & ")")
                    ' Only the first matching row is used.
                    data = recData(0)

                    ' 多重起動チェック
                    'ログインフラグが"1"（ログイン中）の場合は、強制ログインするか確認する
                    If data.LOGIN_FLG = "1" Then
                        If Not MessageBox.Show(ctlMsg.getMessage(Me.Name, "Q0005", New String() {"入力した使用者はログイン中です。強制ログイン", Nothing}), "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            loginOk = False
                        Else
                            loginOk = True

                        End If
                    Else
                        loginOk = True
                    End If


                    If loginOk Then

                        ' When either of the first two DETAIL_FLG characters is 1, zero-based
                        ' position 6 of the first flag column is forced to 1. Under the FNC_NO - 1
                        ' indexing used below, that enables function number 7.
                        If Not String.IsNullOrEmpty(data.DETAIL_FLG) AndAlso (data.DETAIL_FLG.Substring(0, 1) = "1" OrElse data.DETAIL_FLG.Substring(1, 1) = "1") Then
                            data.ENABLED_FLG = getUseFlg(data.ENABLED_FLG).Remove(6, 1)
                            data.ENABLED_FLG = data.ENABLED_FLG.Insert(6, "1")
                        End If

                        ' The 20 flag columns are joined, each padded to 20 characters, into one
                        ' string where position FNC_NO - 1 holds the flag for that function
                        ' number. With every column at most 20 characters, the string is 400
                        ' characters long. A longer column would shift every later position.
                        useFlg = getUseFlg(data.ENABLED_FLG)
                        useFlg = useFlg & getUseFlg(data.ENABLED_FLG2)
                        useFlg = useFlg & getUseFlg(data.ENABLED_FLG3)
                        useFlg = useFlg & getUseFlg(data.ENABLED_FLG4)
                        useFlg = useFlg & getUseFlg(data.ENABLED_FLG5)
                        useFlg = useFlg & getUseFlg(data.ENABLED_FLG6)
                        useFlg = useFlg & getUseFlg(data.ENABLED_FLG7)
                        useFlg = useFlg & getUseFlg(data.ENABLED_FLG8)
                        useFlg = useFlg & getUseFlg(data.ENABLED_FLG9)
                        useFlg = useFlg & getUseFlg(data.ENABLED_FLG10)

                        useFlg = useFlg & getUseFlg(data.ENABLED_FLG11)
                        useFlg = useFlg & getUseFlg(data.ENABLED_FLG12)
                        useFlg = useFlg & getUseFlg(data.ENABLED_FLG13)
                        useFlg = useFlg & getUseFlg(data.ENABLED_FLG14)
                        useFlg = useFlg & getUseFlg(data.ENABLED_FLG15)
                        useFlg = useFlg & getUseFlg(data.ENABLED_FLG16)
                        useFlg = useFlg & getUseFlg(data.ENABLED_FLG17)
                        useFlg = useFlg & getUseFlg(data.ENABLED_FLG18)
                        useFlg = useFlg & getUseFlg(data.ENABLED_FLG19)
                        useFlg = useFlg & getUseFlg(data.ENABLED_FLG20)

                        ' Without activation, login is allowed only when zero-based position 84
                        ' (function number 85) is 1. Otherwise S0017 is shown and -1 returned.
                        If Not actFlg AndAlso Not useFlg.Substring(84, 1) = CStr(1) Then
                            MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0017"))
                            Exit Try
                        End If


                        ' A flag string of nothing but zeros means the user may use no function at
                        ' all.
                        If String.IsNullOrEmpty(useFlg.Replace("0", String.Empty)) Then
                            MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0018"))
                            Exit Try
                        End If

                        If arMnData IsNot Nothing Then
                            For Each wkMn In arMnData

                                ' Only licensed products count, and the first function whose flag
                                ' is 1 is enough.
                                If arLiData.IndexOf(wkMn.PRD_NO) = -1 Then Continue For


                                If useFlg.Substring(wkMn.FNC_NO - 1, 1) = 1 Then
                                    IsSuccess = True
                                    Exit For
                                End If

                            Next

                            If Not IsSuccess Then
                                MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0017"))
                                Exit Try
                            End If

                        End If




                        'ユーザ認証OK
                        With db
                            Try
                                ' Writes the user onto this host's menu row in XTI_STARTSTATUS,
                                ' then marks the XTM_USER row logged in with the login time. Both
                                ' updates are committed together.
                                .setSQL("UPDATE XTI_STARTSTATUS SET USER_CD=@USER_CD WHERE HOST_NM=@HOST_NM AND FNC_CD=@FNC_CD ", False)
                                .setParam("@USER_CD", 5)
                                .setParam("@USER_NM", 5)
                                .setParam("@HOST_NM", 5)
                                .setParam("@FNC_CD", 5)
                                .setVal("@USER_CD", data.USER_CD)
                                .setVal("@USER_NM", data.STAFF_NM)
                                .setVal("@HOST_NM", CST_HOST_NM)
                                .setVal("@FNC_CD", Me.Name)
                                .execNonQuery(False)     'SQL発行

                                ' アカウント管理マスタ（使用者）の最終ログイン日時とログインフラグを更新
                                .setSQL("UPDATE XTM_USER SET LASTLOGIN_DT=@LOGINDATE,LOGIN_FLG='1' WHERE USER_CD=@LOGINID", False)
                                .setParam("@LOGINID", 5)
                                .setParam("@LOGINDATE", 2)
                                .setVal("@LOGINID", txt004BT4Menu.Text)
                                .setVal("@LOGINDATE", nowDt)
                                .execNonQuery(False)
                                ' コミット
                                .ctlTran(clsDB.Enum_TranCtl.tranCom, False)
                            Catch ex As Exception
                                ' On failure the open transaction is rolled back and the error
                                ' rethrown to the enclosing Catch. That Catch shows S0001 for
                                ' SqlException and S0002 for anything else.
                                If (.statTran()) Then
                                    .ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                                End If
                                Throw
                            End Try
                        End With

                        lbl005BT4Menu.Text = data.STAFF_NM
                        ' LASTLOGIN_DT was read before this login's update, so the label shows the
                        ' previous login, or the first-login text when none exists.
                        If data.LASTLOGIN_DT = Nothing Then
                            lbl009BT4Menu.Text = "初回ログイン"
                        Else
                            lbl009BT4Menu.Text = data.LASTLOGIN_DT.ToString
                        End If

                        btn011BT4Menu.BringToFront()
                        ' setLoginUser receives the ID, name, joined flag string and both login
                        ' times. loginFlg becomes True only after the database update has been
                        ' committed.
                        setLoginUser(txt004BT4Menu.Text, lbl005BT4Menu.Text, useFlg, data.LASTLOGIN_DT, nowDt)
                        loginFlg = True
                        ret = 0

                    End If

                End If

            Catch ex As SqlClient.SqlException
                ' A SqlException, including a NOWAIT lock failure, shows S0001. Other errors show
                ' S0002. Both cases log the message and leave ret at -1.
                putErrorLog("-", "-", "startLoginUser", "-", "-", ex.Message)
                MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0001") + vbCrLf + vbCrLf + ex.Message)

            Catch ex As Exception
                putErrorLog("-", "-", "startLoginUser", "-", "-", ex.Message)
                MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0002") + vbCrLf + vbCrLf + ex.Message)

            Finally
                If recData IsNot Nothing Then
                    recData.Clear()
                End If
            End Try

        Catch ex As Exception
            Throw
        End Try
        Return ret

    End Function
    ''' <summary>
    ''' Normalises one flag column to at least 20 characters. Nothing or an empty value gives 20
    ''' zeros. 101 becomes 101 followed by 17 zeros. Text of 20 characters or more is returned
    ''' unchanged.
    ''' </summary>
    Private Function getUseFlg(ByVal target As String) As String
        Try
            Invoke(logPtr, logLevel.logDBG, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "使用者フラグNを加工して20バイトで返す START")
            If String.IsNullOrEmpty(target) Then
                Return StrDup(20, "0")
            Else
                Return target.PadRight(20, "0"c)
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

#End Region

#Region "ログオフ関連"
    ''' <summary>
    ''' Returns True when the user was logged off. Returns False when logoff was refused because
    ''' programs started from menu or special buttons are still running. If endLoginUser fails, the
    ''' result is frmClosing: a closing form still closes, while the logoff button leaves the user
    ''' logged in.
    ''' </summary>
    Private Function LogoffProc(Optional ByVal frmClosing As Boolean = False) As Boolean
        Dim cnt As Integer
        Dim fcount As Integer
        Try

            Invoke(logPtr, logLevel.logDBG, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "ログオフ処理 START")

            cnt = 0

            'プロセス管理 起動中プロセス確認
            If ctlMenuBtn IsNot Nothing Then cnt += ctlMenuBtn.getExecPGNum


            ' ctlMenuBtn is Nothing when no activated login has built a menu since the last
            ' logoff, hence its check. ctlSpecialBtn is created during Shown.
            cnt += ctlSpecialBtn.getExecPGNum

            If cnt = 0 Then
                'ログオフ時の処理を行う
                If endLoginUser() = -1 Then
                    If frmClosing Then Return True Else Return False
                End If

                Me.SuspendLayout()

                'メニュー削除
                If ctlMenuBtn IsNot Nothing Then
                    ' Buttons are removed and the button manager disposed, so the next login
                    ' rebuilds the whole menu.
                    ctlMenuBtn.removeButton()
                    ctlMenuBtn.Dispose()
                    ctlMenuBtn = Nothing
                End If


                'タブメニュー削除

                For fcount = tab016BT4Menu.TabPages.Count - 1 To 1 Step -1
                    ' Pages are removed from the last one down to index 1, so removal never shifts
                    ' a page not yet visited. Page 0 is kept because the next login reads its
                    ' width and reuses it.
                    tab016BT4Menu.TabPages.Remove(tab016BT4Menu.TabPages(fcount))
                Next

                'タブ00のリセット
                txt004BT4Menu.Text = String.Empty
                ' ReadOnly is cleared here because SetEnable(1) only re-enables the boxes and does
                ' not reset ReadOnly.
                txt004BT4Menu.ReadOnly = False
                txt007BT4Menu.Text = String.Empty
                txt007BT4Menu.ReadOnly = False
                lbl005BT4Menu.Text = String.Empty
                lbl009BT4Menu.Text = String.Empty
                SetEnable(1)
                txt004BT4Menu.Focus()

                Me.ResumeLayout(False)
            Else
                ' S0006 is shown with the number of programs still running.
                MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0006", New String() {CStr(cnt), Nothing}))
                Return False
            End If

            Return True


        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Stops the logger only when startup completed, because ctlLog is created only in that case.
    ''' </summary>
    Private Sub LogEndProc()

        Try

            Invoke(logPtr, logLevel.logDBG, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "ログ終了処理 START")

            If startUpErr = 0 Then
                Invoke(logPtr, logLevel.logDBG, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "終了押下")
                If Not ctlLog Is Nothing Then
                    ctlLog.logStop()
                End If
            End If

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Clears the user from this host's menu status row and resets XTM_USER.LOGIN_FLG for
    ''' getLoginId, in one transaction. It then resets the in-memory login. Returns 0 on success, or
    ''' -1 after showing S0001; in that case loginFlg stays True.
    ''' </summary>
    Private Function endLoginUser() As Integer
        Dim ret As Integer
        Try

            Invoke(logPtr, logLevel.logDBG, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "ログオフ時の使用者マスタ更新 START")

            Using db As New clsDB(ctlConfigData, False)
                db.ctlTran(clsDB.Enum_TranCtl.tranStart, False)
                Try
                    db.setSQL("UPDATE XTI_STARTSTATUS SET USER_CD=@USER_CD WHERE HOST_NM=@HOST_NM AND FNC_CD=@FNC_CD ", False)
                    db.setParam("@USER_CD", 5)
                    db.setParam("@USER_NM", 5)
                    db.setParam("@HOST_NM", 5)
                    db.setParam("@FNC_CD", 5)
                    db.setVal("@USER_CD")
                    db.setVal("@USER_NM")
                    db.setVal("@HOST_NM", CST_HOST_NM)
                    db.setVal("@FNC_CD", Me.Name)
                    db.execNonQuery(False)     'SQL発行

                    ' アカウント管理マスタのログインフラグをオフに
                    db.setSQL("UPDATE XTM_USER SET LOGIN_FLG=NULL WHERE USER_CD=@LOGINID", False)
                    db.setParam("@LOGINID", 5)
                    db.setVal("@LOGINID", getLoginId)
                    db.execNonQuery(False)

                    ' Commits only when clsDB reports an open transaction.
                    If db.statTran() Then db.ctlTran(clsDB.Enum_TranCtl.tranCom, False)
                Catch ex As Exception
                    If db.statTran() Then db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                    Throw
                End Try
            End Using

            initLoginUser()
            loginFlg = False
            ret = 0
        Catch ex As Exception
            MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0001") + vbCrLf + vbCrLf + ex.Message)
            ret = -1
        End Try

        Return ret

    End Function

#End Region

    ''' <summary>
    ''' Shows the hospital name of XTM_HSPNAME row 1 in lbl001. When that row is missing, the label
    ''' is left unchanged.
    ''' </summary>
    Private Sub dspHospName()
        Dim recData As ArrayList = Nothing
        Dim ret As Long
        Try
            Invoke(logPtr, logLevel.logDBG, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "病院名表示 START")
            recData = New ArrayList
            Using db As New clsDB(ctlConfigData, False)
                With db
                    Call .setSQL("SELECT HSP_NM FROM XTM_HSPNAME WHERE ID='1'", False)
                    ret = .execQuery(GetType(datXTM_HSPNAME_hspname), recData, True)
                    If ret > 0 Then
                        lbl001BT4Menu.Text = CType(recData(0), datXTM_HSPNAME_hspname).HSP_NM
                    End If
                End With
            End Using
        Catch ex As Exception
            Throw
        Finally
            If recData IsNot Nothing Then
                recData.Clear()
            End If
            recData = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Passes the button to the one-argument cmdButtonClick overload, which resolves it through
    ''' SpeBtnNm. The two-argument overload is the click handler for generated menu buttons.
    ''' </summary>
    Private Sub cmdSpeButtonClick(ByVal btn As Button)
        '   対象の機能をモジュール名.クラス名.メソッドの型にして実行
        Try
            Invoke(logPtr, logLevel.logDBG, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "『特別業務機能ボタン』押下　（業務一覧に表示されないボタンで業務機能を表示するボタン） START")
            cmdButtonClick(btn)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Starts a special program by enum value, as the password age prompt in LoginProc does.
    ''' Nothing happens when the named button is not found.
    ''' </summary>
    Private Sub cmdSpeButtonClick(ByVal eBtn As Enum_Spe)
        '   対象の機能をモジュール名.クラス名.メソッドの型にして実行
        Dim foundControl() As Control
        Try
            Invoke(logPtr, logLevel.logDBG, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "『特別業務機能ボタン』押下　（業務一覧に表示されないボタンで業務機能を表示するボタン） START")
            foundControl = Me.Controls.Find(SpeBtnNm(eBtn), True)

            If foundControl IsNot Nothing AndAlso foundControl.Length > 0 Then
                cmdButtonClick(foundControl(0))
            End If
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Starts the program for a special button. Its position in SpeBtnNm gives the function code
    ''' (used as the method name), the display name, and the first three code characters as the
    ''' assembly name. A button not listed in SpeBtnNm is ignored. The button stays disabled until
    ''' frmSpeClose re-enables it.
    ''' </summary>
    Private Sub cmdButtonClick(ByVal sender As Object)
        '   対象の機能をモジュール名.クラス名.メソッドの型にして実行
        Dim ctlName As String = Nothing
        Dim methodName As String = Nothing
        Dim btnText As String = Nothing
        Dim asm As System.Reflection.Assembly = Nothing
        Dim ret As Boolean = True

        Try

            Invoke(logPtr, logLevel.logDBG, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "『特別業務機能ボタン』押下 START")

            If Array.IndexOf(Me.SpeBtnNm, CType(sender, Button).Name) > -1 Then


                methodName = SpeFncCd(Array.IndexOf(Me.SpeBtnNm, CType(sender, Button).Name))
                btnText = SpeFncNm(Array.IndexOf(Me.SpeBtnNm, CType(sender, Button).Name))
                ctlName = methodName.Substring(0, 3)


            Else
                Exit Sub
            End If

            CType(sender, Button).Enabled = False

            ' Uses the three-argument displayPG overload, which carries no tab or button position,
            ' so completion is reported through frmSpeClose instead of frmClose.
            asm = ctlMenu.loadAsm(ctlName)

            ret = ctlMenu.displayPG(asm, methodName, btnText)

        Catch ex As Exception

            CType(sender, Button).BackColor = Color.Red

            Try
                putErrorLog(ctlName, methodName, "cmdSpeButtonClick", "-", "-", ex.Message + vbCrLf + ex.StackTrace)
            Catch ex2 As Exception
            End Try


            If asm Is Nothing Then
                MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0004", New String() {ctlName, ex.Message}))
            Else
                MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0005", New String() {ctlName, methodName, ex.Message}))
            End If
            Exit Sub
        End Try


    End Sub

    ''' <summary>
    ''' Called by clsMenuCtrl when a menu program closes. It re-enables the program's button and,
    ''' when the button sits on a page of a TabControl, selects that page before moving focus to it.
    ''' Any exception is swallowed and not passed back to the caller.
    ''' </summary>
    Public Sub frmClose(ByVal rowID As Integer, ByVal colID As Integer)
        Try

            Invoke(logPtr, logLevel.logDBG, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "業務PGのCALLBACKデリゲート START")

            Dim btnCmd As Button

            btnCmd = ctlMenuBtn.getButton(rowID, colID)

            btnCmd.Enabled = True

            If btnCmd.Parent IsNot Nothing AndAlso TypeOf btnCmd.Parent Is TabPage AndAlso btnCmd.Parent.Parent IsNot Nothing AndAlso TypeOf btnCmd.Parent.Parent Is TabControl Then

                Dim tmpTab As TabPage = CType(btnCmd.Parent, TabPage)
                CType(tmpTab.Parent, TabControl).SelectedTab = btnCmd.Parent
                tmpTab = Nothing
            End If

            btnCmd.Select()    'カーソル移動

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Called when a special program closes. Its function code is looked up in SpeFncCd, and the
    ''' button at the same index is re-enabled and focused. An unknown code makes IndexOf return -1,
    ''' the array access throws, and the empty Catch leaves every button unchanged.
    ''' </summary>
    Public Sub frmSpeClose(ByVal frmid As String)

        Try

            Invoke(logPtr, logLevel.logDBG, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "特別PGのCALLBACKデリゲート START")

            Dim foundControl() As Control

            foundControl = Me.Controls.Find(SpeBtnNm(Array.IndexOf(Me.SpeFncCd, frmid)), True)

            'プロジェクトのルールとして特別PGはボタンをクリックにてカレントに加え、処理結了時にframeidが一致した
            '特別ボタンを使用可にすること

            If foundControl.Length > 0 Then
                With CType(foundControl(0), Button)
                    .Enabled = True
                    .Select()    'カーソル移動(Runtime時のカーソル移動では必要)
                End With
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Deletes every XTI_STARTSTATUS row for this host, then inserts one menu row with PRD_NO 0 and
    ''' FNC_CD set to the form name. Login and logoff later update that row. Deleting first means a
    ''' row left by an earlier run cannot duplicate the new one.
    ''' </summary>
    Private Sub insStartStatus()
        Dim db As clsDB = Nothing
        Try
            Invoke(logPtr, logLevel.logDBG, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "起動状況管理テーブル追加 START")

            db = New clsDB(ctlConfigData, False)

            With db

                Call .setSQL("DELETE FROM XTI_STARTSTATUS WHERE HOST_NM=@HOST_NM", False)
                Call .setParam("@HOST_NM", 5)
                Call .setVal("@HOST_NM", CST_HOST_NM)

                Call .execNonQuery()

                Call .setSQL("INSERT INTO XTI_STARTSTATUS ( HOST_NM,START_DT,FNC_CD,FNC_NM,PRD_NO,PRD_NM ) VALUES ( @HOST_NM, @START_DT, @FNC_CD, @FNC_NM, @PRD_NO, @PRD_NM )", False)
                Call .setParam("@HOST_NM", 5)
                Call .setParam("@START_DT", 2)
                Call .setParam("@FNC_CD", 5)
                Call .setParam("@FNC_NM", 5)
                Call .setParam("@PRD_NO", 0)
                Call .setParam("@PRD_NM", 5)
                Call .setVal("@HOST_NM", CST_HOST_NM)
                Call .setVal("@START_DT", System.DateTime.Now)
                Call .setVal("@FNC_CD", Me.Name)
                Call .setVal("@FNC_NM", CST_MENU_NM)
                Call .setVal("@PRD_NO", 0, False)
                Call .setVal("@PRD_NM", CST_MENU_NM)
                Call .execNonQuery()

            End With
        Catch ex As Exception
            Throw
        Finally
            If db IsNot Nothing Then db.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Makes sure the shared management row exists, with HOST_NM and FNC_CD both set to
    ''' CST_STARTSTATUS_MANEGEMENT and PRD_NO -1. Another host can insert the row between the check
    ''' and the insert. SQL Server error 2627, a primary key or unique constraint violation, signals
    ''' that case and is accepted as success.
    ''' </summary>
    Private Sub insMngementStatus()
        Dim dt As DataTable = Nothing
        Try
            Invoke(logPtr, logLevel.logDBG, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "起動状況管理レコード追加")
            dt = New DataTable
            Using udb As New clsDB(ctlConfigData, False)
                With udb
                    Call .setSQLDa("SELECT HOST_NM FROM XTI_STARTSTATUS WHERE HOST_NM=@HOST_NM AND FNC_CD=@FNC_CD", False)
                    Call .setParamDa("@HOST_NM", 5)
                    Call .setParamDa("@FNC_CD", 5)
                    Call .setValDa("@HOST_NM", CST_STARTSTATUS_MANEGEMENT)
                    Call .setValDa("@FNC_CD", CST_STARTSTATUS_MANEGEMENT)
                    Call .execQueryDa(dt)
                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        Exit Sub
                    End If

                    Call .setSQL("INSERT INTO XTI_STARTSTATUS ( HOST_NM,START_DT,FNC_CD,FNC_NM,PRD_NO,PRD_NM ) VALUES ( @HOST_NM, @START_DT, @FNC_CD, @FNC_NM, @PRD_NO, @PRD_NM )", False)
                    Call .setParam("@HOST_NM", 5)
                    Call .setParam("@START_DT", 2)
                    Call .setParam("@FNC_CD", 5)
                    Call .setParam("@FNC_NM", 5)
                    Call .setParam("@PRD_NO", 0)
                    Call .setParam("@PRD_NM", 5)
                    Call .setVal("@HOST_NM", CST_STARTSTATUS_MANEGEMENT)
                    Call .setVal("@START_DT", System.DateTime.Now)
                    Call .setVal("@FNC_CD", CST_STARTSTATUS_MANEGEMENT)
                    Call .setVal("@FNC_NM", CST_STARTSTATUS_MANEGEMENTRECODE)
                    Call .setVal("@PRD_NO", -1, False)
                    Call .setVal("@PRD_NM", CST_STARTSTATUS_MANEGEMENTRECODE)
                    Call .execNonQuery()

                End With
            End Using
            Return
        Catch ex As SqlClient.SqlException
            If ex.Number = 2627 Then
                Return
            Else
                Throw
            End If
        Catch ex As Exception
            Throw
        Finally
            If dt IsNot Nothing Then
                dt = Nothing
            Else
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every XTI_STARTSTATUS row for this host, not only the menu row. It runs on close,
    ''' after logoff.
    ''' </summary>
    Private Sub delStartStatus()
        Dim db As clsDB = Nothing
        Try
            Invoke(logPtr, logLevel.logDBG, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "起動状況管理テーブル削除 START")

            db = New clsDB(ctlConfigData, False)

            With db

                Call .setSQL("DELETE FROM XTI_STARTSTATUS WHERE HOST_NM=@HOST_NM", False)
                Call .setParam("@HOST_NM", 5)
                Call .setVal("@HOST_NM", CST_HOST_NM)

                Call .execNonQuery()

            End With
        Catch ex As Exception
            Throw
        Finally
            If db IsNot Nothing Then db.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Writes errormsg to the error log in consecutive pieces. Each pass takes the piece
    ''' clsMisc.fMidB returns with a limit of 1024 and advances by that piece's character length,
    ''' until the text is used up. An empty message writes nothing.
    ''' </summary>
    Private Sub putErrorLog(ByVal grpid As String, ByVal cmdid As String, ByVal methodname As String, ByVal grpname As String, ByVal fncname As String, ByVal errormsg As String)
        Dim target As String = Nothing
        Dim ovalue As String = Nothing
        Try
            target = errormsg

            Do While target.Length > 0
                ovalue = clsMisc.fMidB(target, 0, 1024)   'ERRログのメッセージサイズ
                Invoke(logPtr, logLevel.logERR, grpid, cmdid, methodname, grpname, fncname, ovalue)
                target = target.Substring(ovalue.Length)
            Loop

        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Catches F12 and F10 before any control sees them, on both key-down messages. KeyData must
    ''' equal the key alone, so Shift+F12 or Ctrl+F10 do not match. Returning True marks the key
    ''' handled. Every other key returns False without calling the base implementation.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal KeyData As System.Windows.Forms.Keys) As Boolean
        '   SDI版はプロセス管理と情報交換ができないのでファンクションキーをシート選択に置き換えた
        Dim ret As Boolean
        Dim key As Keys
        Dim KeyFlg As Boolean
        Try
            Invoke(logPtr, logLevel.logDBG, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "コマンドキー処理 START")

            If msg.Msg = WM_KEYDOWN OrElse msg.Msg = WM_SYSKEYDOWN Then

                key = CType(KeyData, Keys) And Keys.KeyCode

                KeyFlg = True

                If KeyFlg AndAlso KeyData.Equals(Keys.F12) Then
                    F12KeyProc() : ret = True
                ElseIf KeyFlg AndAlso KeyData.Equals(Keys.F10) Then
                    F10KeyProc() : ret = True
                End If
            End If

        Catch ex As Exception
            Try
                MessageBox.Show(ctlMsg.getMessage(Me.Name, "S0001") + vbCrLf + vbCrLf + ex.Message)
            Catch exx As Exception
                MessageBox.Show(ex.Message)
            End Try

        End Try

        Return ret

    End Function

    ''' <summary>
    ''' Moves to the next tab, wrapping from the last tab back to the first. The return value is
    ''' never set.
    ''' </summary>
    Private Function F10KeyProc() As Boolean
        Try
            If tab016BT4Menu.SelectedIndex = tab016BT4Menu.TabCount - 1 Then
                tab016BT4Menu.SelectedIndex = 0
            Else
                tab016BT4Menu.SelectedIndex += 1
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' When a user is logged in, F12 logs off. Otherwise it closes the form with AutoValidate
    ''' disabled, so a failing Validating handler on the focused control cannot block the exit.
    ''' </summary>
    Private Function F12KeyProc() As Boolean

        'F12は入力位置に関係なく動作
        Try

            Invoke(logPtr, logLevel.logALL, "-", "-", System.Reflection.MethodBase.GetCurrentMethod().Name, "-", "-", "Ｆ１２キー押下 START")
            If loginFlg Then
                Call Me.LogoffProc()
            Else
                Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
                Me.Close()
            End If

        Catch ex As Exception
            Throw
        End Try

        Return True

    End Function

#End Region

End Class

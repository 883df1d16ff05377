Imports System.Reflection

''' <summary>
''' 006_BT4MENU（メニュー）：起動（ログイン画面と起動状況）、ログイン（ライセンス確認で止まる）、終了（F12）、
''' 特別ボタン（ライセンス登録）の起動経路、それらが頼る規則（ライセンスのハッシュ、使用可否フラグ、メッセージ）。
''' メニューは BT4Menu を作って表示し、Shown の起動処理を走らせてから、入力欄・ボタン・キーで操作する。
''' 起動状況はこの端末名（CST_HOST_NM）の行で、メニューが終了時に消す。
''' </summary>
<Collection("XSY")>
Public Class MenuTests
    Implements IDisposable

    ''' <summary>
    ''' Message id for a key press. pressKey puts only the key-code part of keyData into the
    ''' message's wParam.
    ''' </summary>
    Private Const WM_KEYDOWN As Integer = &H100
    ''' <summary>
    ''' Function code of the menu's own start-status row. menuRow matches FNC_CD against it, and the
    ''' message tests pass it as the screen id.
    ''' </summary>
    Private Const FNC_MENU As String = "BT4Menu"

    ''' <summary>
    ''' Each form a test opens is added here, so Dispose can close it even when an assertion fails
    ''' part-way through the test.
    ''' </summary>
    Private ReadOnly opened As New List(Of Form)

    ''' <summary>
    ''' Filled by clsDB.execQuery from the type passed in. The field names match the columns
    ''' selected in startStatus.
    ''' </summary>
    Public Class datStartStatusRec
        Public HOST_NM As String = Nothing
        Public FNC_CD As String = Nothing
        Public USER_CD As String = Nothing
    End Class

    ''' <summary>
    ''' Receives HSP_NM from XTM_HSPNAME, so the start test can compare it with the facility label.
    ''' </summary>
    Public Class datHspRec
        Public HSP_NM As String = Nothing
    End Class

    ''' <summary>
    ''' Receives the ADMIN user's login flag and last-login date. A refused login must leave both
    ''' equal to their earlier values.
    ''' </summary>
    Public Class datLoginRec
        Public LOGIN_FLG As String = Nothing
        Public LASTLOGIN_DT As Date = Nothing
    End Class

    ''' <summary>
    ''' Receives one XTM_PRODUCT row. Its four fields are the arguments handed to
    ''' clsLicense.chkHash.
    ''' </summary>
    Public Class datProductRec
        Public PRD_NO As Integer = 0
        Public REQ_ACTIVATION As Integer = 0
        Public LIC_NUM As Integer = 0
        Public HASH_CD As String = Nothing
    End Class

    ''' <summary>
    ''' A shared constructor runs once before the class is first used, so every clsDB in the helpers
    ''' and tests has the configuration loaded before any database call.
    ''' </summary>
    Shared Sub New()
        clsSysMst.ctlConfigData = New clsConfig().getConfig
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closes the forms in reverse order of opening, so a form opened from the menu, such as
        ' XSY030F010, closes before the menu. Forms already disposed, like a menu closed by F12,
        ' are skipped.
        For i As Integer = opened.Count - 1 To 0 Step -1
            If Not opened(i).IsDisposed Then opened(i).Close()
        Next
        ' Pumps messages once so the close handlers run before the next test starts.
        Application.DoEvents()
    End Sub

#Region "補助"
    ''' <summary>メニューを表示して起動処理（Shown）を終えたものを返す。起動時のメッセージは無いこと。</summary>
    Private Function startMenu() As BT4MENU.BT4Menu
        Dim frm As New BT4MENU.BT4Menu
        opened.Add(frm)
        ' The watcher spans the whole start-up. Any message box raised from Shown is therefore
        ' recorded and closed with OK instead of blocking the test.
        Using w As New MsgBoxWatcher()
            frm.Show()
            ' Polls up to 20 times, 50 ms apart (about one second), until the login ID box is
            ' enabled, which is taken as the end of start-up. The loop also stops early if the
            ' form disposed itself.
            For i As Integer = 1 To 20
                Application.DoEvents()
                If frm.IsDisposed OrElse ctl(Of TextBox)(frm, "txt004BT4Menu").Enabled Then Exit For
                Threading.Thread.Sleep(50)
            Next
            ' Any start-up message fails the test here, so each caller can assume a normal start.
            Assert.Empty(w.Texts)
        End Using
        Return frm
    End Function

    Private Shared Function ctl(Of T As Control)(ByVal frm As Form, ByVal name As String) As T
        ' Find searches nested containers. Single throws if the name is missing or appears more
        ' than once, so a renamed control fails at once.
        Return CType(frm.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>キーを押したときと同じく、画面の ProcessCmdKey を呼ぶ。</summary>
    Private Shared Sub pressKey(ByVal frm As Form, ByVal keyData As Keys)
        ' ProcessCmdKey is protected, so it is reached through reflection on the runtime type.
        ' This runs the form's own key handling without a real keyboard.
        Dim mi As MethodInfo = frm.GetType().GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' wParam gets the key code with the modifiers masked off, while keyData keeps the
        ' modifiers as the second argument. For example, Keys.F12 passes through unchanged.
        Dim msg As Message = Message.Create(frm.Handle, WM_KEYDOWN, New IntPtr(CInt(keyData And Keys.KeyCode)), IntPtr.Zero)
        mi.Invoke(frm, New Object() {msg, keyData})
    End Sub

    Private Shared Function startStatus() As List(Of datStartStatusRec)
        Dim lst As New ArrayList
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            ' Returns both this host's rows and the management rows whose HOST_NM equals
            ' CST_STARTSTATUS_MANEGEMENT. The ORDER BY keeps the result order stable.
            db.setSQL("SELECT HOST_NM, FNC_CD, USER_CD FROM XTI_STARTSTATUS WHERE HOST_NM=@HOST_NM OR HOST_NM=@MNG ORDER BY HOST_NM, FNC_CD")
            db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)
            db.setParam("@MNG", clsDB.Enum_dbType.STRING)
            db.setVal("@HOST_NM", clsConst.CST_HOST_NM)
            db.setVal("@MNG", clsConst.CST_STARTSTATUS_MANEGEMENT)
            db.execQuery(GetType(datStartStatusRec), lst)
        End Using
        ' execQuery fills an untyped ArrayList, and the cast turns it into a typed list for LINQ.
        Return lst.Cast(Of datStartStatusRec).ToList()
    End Function

    Private Shared Function menuRow() As datStartStatusRec
        ' Gives Nothing once the menu has removed its row. SingleOrDefault throws if this host has
        ' two menu rows.
        Return startStatus().SingleOrDefault(Function(r) r.HOST_NM = clsConst.CST_HOST_NM AndAlso r.FNC_CD = FNC_MENU)
    End Function

    Private Shared Function adminLogin() As datLoginRec
        Dim lst As New ArrayList
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQL("SELECT LOGIN_FLG, LASTLOGIN_DT FROM XTM_USER WHERE USER_CD='ADMIN'")
            db.execQuery(GetType(datLoginRec), lst)
        End Using
        ' Expects the ADMIN user row to exist. lst(0) throws on an empty result.
        Return CType(lst(0), datLoginRec)
    End Function

    Private Shared Function logText() As String
        ' The log file is named per day as BT4_yyyyMMdd.log, so before-and-after counts are both
        ' taken from today's file.
        Dim path As String = IO.Path.Combine(clsSysMst.ctlConfigData.LogDir, "BT4_" & Now.ToString("yyyyMMdd") & ".log")
        ' A missing file counts as empty text, so the first count of the day is 0.
        If Not IO.File.Exists(path) Then Return String.Empty
        Return IO.File.ReadAllText(path)
    End Function

    Private Shared Function countOf(ByVal text As String, ByVal part As String) As Integer
        ' Counts non-overlapping occurrences by how much the text shrinks when every occurrence is
        ' removed. For example, "abab" with "ab" gives (4 - 0) \ 2 = 2. An empty part divides by
        ' zero.
        Return (text.Length - text.Replace(part, String.Empty).Length) \ part.Length
    End Function
#End Region

#Region "業務"
    <Fact>
    Public Sub StartShowsLoginScreenWithFacilityNameAndRegistersStartStatus()
        Dim lst As New ArrayList
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            ' Reads the expected facility name from the row with ID '1' before the menu starts.
            db.setSQL("SELECT HSP_NM FROM XTM_HSPNAME WHERE ID='1'")
            db.execQuery(GetType(datHspRec), lst)
        End Using
        ' Counted before starting, so the last assertion proves this start wrote exactly one more
        ' "正常起動" line.
        Dim starts As Integer = countOf(logText(), "正常起動")

        Dim frm As BT4MENU.BT4Menu = startMenu()

        'ログイン画面
        Assert.True(ctl(Of TextBox)(frm, "txt004BT4Menu").Enabled)
        Assert.True(ctl(Of TextBox)(frm, "txt007BT4Menu").Enabled)
        Assert.True(ctl(Of Button)(frm, "btn010BT4Menu").Visible)
        Assert.True(ctl(Of Button)(frm, "btn012BT4Menu").Visible)
        Assert.True(ctl(Of Panel)(frm, "pnl013BT4Menu").Visible)
        Assert.False(ctl(Of TabControl)(frm, "tab016BT4Menu").Visible)
        Assert.False(ctl(Of Label)(frm, "lbl032BT4Menu").Visible)
        '施設名とバージョン（4.0.0.0）
        Assert.Equal(CType(lst(0), datHspRec).HSP_NM, ctl(Of Label)(frm, "lbl001BT4Menu").Text)
        ' Trim allows padding around the version label text.
        Assert.Equal("V04L00", ctl(Of Label)(frm, "lbl022BT4Menu").Text.Trim)

        '起動状況：この端末のメニューの行（未ログイン）と管理レコード
        Dim menu As datStartStatusRec = menuRow()
        Assert.NotNull(menu)
        ' USER_CD stays Nothing until a login succeeds.
        Assert.Null(menu.USER_CD)
        ' Start-up also leaves a management row whose HOST_NM and FNC_CD both equal
        ' CST_STARTSTATUS_MANEGEMENT.
        Assert.Contains(startStatus(), Function(r) r.HOST_NM = clsConst.CST_STARTSTATUS_MANEGEMENT AndAlso r.FNC_CD = clsConst.CST_STARTSTATUS_MANEGEMENT)
        Assert.Equal(starts + 1, countOf(logText(), "正常起動"))
    End Sub

    <Fact>
    Public Sub LoginIsRefusedByTheLicenceCheckEvenWithTheRightPassword()
        Dim before As datLoginRec = adminLogin()
        '起動直後のメニューと同じく、ログインユーザなし
        clsSysMst.initLoginUser()
        Dim frm As BT4MENU.BT4Menu = startMenu()
        Dim txtId As TextBox = ctl(Of TextBox)(frm, "txt004BT4Menu")
        Dim txtPwd As TextBox = ctl(Of TextBox)(frm, "txt007BT4Menu")

        '入力なし
        Using w As New MsgBoxWatcher()
            ' With both boxes empty, the form shows the same message as for a wrong ID or
            ' password.
            ctl(Of Button)(frm, "btn010BT4Menu").PerformClick()
            Application.DoEvents()
            Assert.Equal({"ログインIDまたはパスワードが正しくありません。"}, w.Texts)
        End Using

        '管理者と正しいパスワード：使用できる製品が無いので S0014
        Dim checks As Integer = countOf(logText(), "LicenseCheck")
        txtId.Text = "ADMIN"
        txtPwd.Text = "ADMIN"
        Using w As New MsgBoxWatcher()
            ctl(Of Button)(frm, "btn010BT4Menu").PerformClick()
            Application.DoEvents()
            ' Exactly one message: the licence refusal, and no success or other message.
            Assert.Equal({"使用できる製品のライセンスがありません。ログインできません。"}, w.Texts)
        End Using

        'メニューは出ず、ログイン画面のまま
        Assert.False(ctl(Of TabControl)(frm, "tab016BT4Menu").Visible)
        ' The buttons that appear after a login stay hidden, and the login button stays visible.
        Assert.False(ctl(Of Button)(frm, "btn011BT4Menu").Visible)
        Assert.False(ctl(Of Button)(frm, "btn028BT4Menu").Visible)
        Assert.False(ctl(Of Button)(frm, "btn030BT4Menu").Visible)
        Assert.True(ctl(Of Button)(frm, "btn010BT4Menu").Visible)
        Assert.False(txtId.ReadOnly)
        Assert.Null(clsSysMst.getLoginId())
        'ログインの記録も無い
        Assert.Null(menuRow().USER_CD)
        Dim after As datLoginRec = adminLogin()
        Assert.Equal(before.LOGIN_FLG, after.LOGIN_FLG)
        Assert.Equal(before.LASTLOGIN_DT, after.LASTLOGIN_DT)
        ' Greater-than rather than +1, because one check may write more than one LicenseCheck
        ' line.
        Assert.True(countOf(logText(), "LicenseCheck") > checks)
    End Sub

    <Fact>
    Public Sub F12ExitRemovesStartStatusAndStopsTheLog()
        Dim frm As BT4MENU.BT4Menu = startMenu()
        Assert.NotNull(menuRow())
        ' Counted before F12, so the check below allows exactly one more log-stop line.
        Dim stops As Integer = countOf(logText(), "ログ出力終了")

        ' F12 goes through the form's ProcessCmdKey, and one DoEvents lets the close finish.
        pressKey(frm, Keys.F12)
        Application.DoEvents()

        Assert.True(frm.IsDisposed)
        ' Closing deletes this host's menu start-status row.
        Assert.Null(menuRow())
        Dim log As String = logText()
        Assert.Equal(stops + 1, countOf(log, "ログ出力終了"))
        ' Compares the last occurrences: the close handler's START line must come before the
        ' log-stop line.
        Assert.True(log.LastIndexOf("画面クローズ時の処理 START") < log.LastIndexOf("ログ出力終了"))
    End Sub

    <Fact>
    Public Sub LicenceRegistrationButtonOpensXsy030ThroughTheSpecialButtonPath()
        Dim frm As BT4MENU.BT4Menu = startMenu()
        Dim btn As Button = ctl(Of Button)(frm, "btn030BT4Menu")
        'ログイン後（端末未登録）と同じくボタンを表示して押す
        btn.Visible = True
        btn.PerformClick()
        Application.DoEvents()

        ' Single fails if the registration screen did not open or opened twice. It is added to
        ' opened so Dispose closes it if an assertion fails.
        Dim xsy As XSY.XSY030F010 = Application.OpenForms.OfType(Of XSY.XSY030F010)().Single()
        opened.Add(xsy)
        ' While the registration screen is open, the menu button is disabled and not painted red.
        Assert.False(btn.Enabled)
        Assert.NotEqual(Color.Red, btn.BackColor)

        '画面を閉じるとメニューのボタンが戻る
        xsy.Close()
        Application.DoEvents()
        ' Closing the registration screen re-enables the button.
        Assert.True(btn.Enabled)
    End Sub
#End Region

#Region "規則"
    <Fact>
    Public Sub LicenceHashRefusesEveryProductRowAndMadeUpKeys()
        Dim lst As New ArrayList
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQL("SELECT PRD_NO, REQ_ACTIVATION, LIC_NUM, HASH_CD FROM XTM_PRODUCT")
            db.execQuery(GetType(datProductRec), lst)
        End Using
        ' Fails on an empty product table, so the loop below cannot pass without checking
        ' anything.
        Assert.NotEmpty(lst)
        For Each r As datProductRec In lst
            ' Every stored product row, passed with no validity dates, is refused.
            Assert.False(clsLicense.chkHash(r.HASH_CD, CStr(r.PRD_NO), r.REQ_ACTIVATION, r.LIC_NUM, Nothing, Nothing))
        Next
        ' An arbitrary 40-character key is refused with no dates and with a wide date range, and a
        ' Nothing key is refused too.
        Dim key As String = "0123456789ABCDEF0123456789ABCDEF01234567"
        Assert.False(clsLicense.chkHash(key, "1", 0, 1, Nothing, Nothing))
        Assert.False(clsLicense.chkHash(key, "1", 0, 1, "2000/01/01", "2999/12/31"))
        Assert.False(clsLicense.chkHash(Nothing, "1", 0, 1, Nothing, Nothing))
        '端末登録
        Assert.False(clsLicense.chkHash(key, "1", clsConst.CST_HOST_NM))
        Assert.False(clsLicense.chkHash("", "1", clsConst.CST_HOST_NM))
    End Sub

    <Fact>
    Public Sub RightsFlagsComeFromTheTwentyEnabledFlagStringsByFunctionNumber()
        Dim frm As BT4MENU.BT4Menu = startMenu()
        ' The menu's private getUseFlg is called once for each of the 20 flag strings.
        Dim mi As MethodInfo = frm.GetType().GetMethod("getUseFlg", BindingFlags.NonPublic Or BindingFlags.Instance)
        'ENABLED_FLG="0100"（機能NO 2）、ENABLED_FLG2="1"（機能NO 21）、ENABLED_FLG20 は 20 桁、他は NULL
        Dim flgs(19) As String
        flgs(0) = "0100"
        flgs(1) = "1"
        flgs(19) = "00000000000000000001"
        ' Each call yields 20 characters, so the result is 20 × 20 = 400, even for Nothing and for
        ' the short "0100" and "1".
        Dim useFlg As String = String.Concat(flgs.Select(Function(f) CStr(mi.Invoke(frm, New Object() {f}))))
        Assert.Equal(400, useFlg.Length)
        ' Saves the current login so the Finally block can put it back.
        Dim prev As String = clsSysMst.getLoginId()
        clsSysMst.setLoginUser("TMENU", "テスト", useFlg, Now, Now)
        Try
            ' clsSysMst.getUseFlg(n) reads 0-based position n. In "0100" padded to 20 characters,
            ' position 1 is '1'. flgs(1) starts at position 20, and the last character of flgs(19)
            ' is position 399.
            Assert.Equal(clsSysMst.Enum_Chk.Use, clsSysMst.getUseFlg(1))
            Assert.Equal(clsSysMst.Enum_Chk.Use, clsSysMst.getUseFlg(20))
            Assert.Equal(clsSysMst.Enum_Chk.Use, clsSysMst.getUseFlg(399))
            Assert.Equal(clsSysMst.Enum_Chk.NoUse, clsSysMst.getUseFlg(0))
            ' Position 3 is the fourth character of "0100" and is off. Position 21 is the second
            ' character of flgs(1), which comes from padding.
            Assert.Equal(clsSysMst.Enum_Chk.NoUse, clsSysMst.getUseFlg(3))
            Assert.Equal(clsSysMst.Enum_Chk.NoUse, clsSysMst.getUseFlg(21))
            ' Position 400 is past the end of the string and gives NoUse instead of throwing.
            Assert.Equal(clsSysMst.Enum_Chk.NoUse, clsSysMst.getUseFlg(400))
            'ログオフ後はすべて使用不可
            clsSysMst.initLoginUser()
            Assert.Equal(clsSysMst.Enum_Chk.NoUse, clsSysMst.getUseFlg(1))
        Finally
            clsSysMst.initLoginUser()
            ' Restores only the ID. The user name and flags come back as Nothing.
            If prev IsNot Nothing Then clsSysMst.setLoginUser(prev, Nothing, Nothing, Now, Now)
        End Try
    End Sub

    <Fact>
    Public Sub MessagesComeFromTheMasterWithTheirParameters()
        Dim msg As New clsMsg
        ' setData loads the message master and returns more than zero rows.
        Assert.True(msg.setData() > 0)
        Assert.Equal("起動中の業務が2件あります。すべての業務を終了してからログオフしてください。",
                     msg.getMessage(FNC_MENU, "S0006", New String() {"2", Nothing}))
        ' For S0004 the second parameter appears on a new line after the main text.
        Assert.Equal("業務機能（XSY）を読み込めませんでした。" & vbCrLf & "見つかりません",
                     msg.getMessage(FNC_MENU, "S0004", New String() {"XSY", "見つかりません"}))
        '登録の無いID
        Assert.Contains("Z9999", msg.getMessage(FNC_MENU, "Z9999"))
        '起動時エラー（データベースを使わない）
        Assert.Equal("病歴大将は既に起動しています。", clsMsg.getMessageShare(FNC_MENU, 3))
    End Sub
#End Region

End Class

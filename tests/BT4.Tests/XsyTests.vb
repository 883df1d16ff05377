Imports System.Security.Cryptography

''' <summary>
''' XSY（メニューの特別ボタンの画面）のテスト。画面はメニューと同じく BT4MENU の clsMenuCtrl.displayPG で
''' 非モーダルに開き、入力してボタン・ファンクションキーの処理を呼び、データベースと画面を確かめる。
''' 使用者はテスト用（TXSY＋プロセスID。同時に走る他のテスト実行と重ならない）をテストの中だけで作って消す。
''' </summary>
<Collection("XSY")>
Public Class XsyTests

    ''' <summary>
    ''' The process ID suffix keeps the user code apart from other test runs working on the same
    ''' database at the same time.
    ''' </summary>
    Private Shared ReadOnly TEST_USER As String = "TXSY" & Process.GetCurrentProcess().Id.ToString
    ''' <summary>
    ''' A fixed, known date makes it possible to tell whether LASTPASSWDUPD_DT was rewritten.
    ''' </summary>
    Private Shared ReadOnly SEED_DT As New DateTime(2020, 1, 2, 3, 4, 5)
    ''' <summary>
    ''' Holds the login ID and name that were active before seedUser, so deleteUser can restore
    ''' them.
    ''' </summary>
    Private Shared prevLogin() As String = Nothing

    ''' <summary>
    ''' Field names match the columns selected in readUser, which execQuery fills into each record.
    ''' </summary>
    Public Class datUserRec
        Public PASSWORD As String = Nothing
        Public LASTPASSWDUPD_DT As Date = Nothing
    End Class

    Public Class datProductRec
        Public PRD_NO As Integer = 0
        Public HASH_CD As String = Nothing
        Public LASTUPD_DT As Date = Nothing
    End Class

    Public Class datActivationRec
        Public PRD_NO As Integer = 0
        Public HOST_NM As String = Nothing
        Public HASH_CD As String = Nothing
    End Class

    Shared Sub New()
        clsSysMst.ctlConfigData = New clsConfig().getConfig
    End Sub

    ''' <summary>"BT4" &amp; パスワード の SHA1（40 桁の大文字 16 進）をテスト側で計算する。</summary>
    Private Shared Function expectedHash(ByVal pwd As String) As String
        Using sha As SHA1 = SHA1.Create()
            ' UTF-8 bytes of "BT4" plus the password are hashed with SHA1. BitConverter gives
            ' upper-case hex pairs joined by "-", and removing the dashes leaves 40 characters.
            Return BitConverter.ToString(sha.ComputeHash(Text.Encoding.UTF8.GetBytes("BT4" & pwd))).Replace("-", "")
        End Using
    End Function

    Private Shared Sub seedUser(ByVal pwd As String)
        ' Deletes first so a row left by an aborted run does not make the insert fail.
        deleteUser()
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQL("INSERT INTO XTM_USER (USER_CD, PASSWORD, LASTPASSWDUPD_DT) VALUES (@USER_CD, @PASSWORD, @DT)")
            db.setParam("@USER_CD", clsDB.Enum_dbType.STRING)
            db.setParam("@PASSWORD", clsDB.Enum_dbType.STRING)
            db.setParam("@DT", clsDB.Enum_dbType.DATE)
            db.setVal("@USER_CD", TEST_USER)
            db.setVal("@PASSWORD", expectedHash(pwd))
            db.setVal("@DT", SEED_DT)
            db.execNonQuery()
        End Using
        ' Saves the current login before switching to the test user; deleteUser switches back.
        prevLogin = {clsSysMst.getLoginId(), clsSysMst.getLoginName()}
        clsSysMst.setLoginUser(TEST_USER, "テスト使用者", Nothing, Date.Now, Date.Now)
    End Sub

    Private Shared Sub deleteUser()
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQL("DELETE FROM XTM_USER WHERE USER_CD=@USER_CD")
            db.setParam("@USER_CD", clsDB.Enum_dbType.STRING)
            db.setVal("@USER_CD", TEST_USER)
            db.execNonQuery()
        End Using
        '他のテストのログインユーザに戻す
        If prevLogin IsNot Nothing Then
            clsSysMst.setLoginUser(prevLogin(0), prevLogin(1), Nothing, Date.Now, Date.Now)
            prevLogin = Nothing
        End If
    End Sub

    Private Shared Function readUser() As datUserRec
        Dim lst As New ArrayList
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQL("SELECT PASSWORD, LASTPASSWDUPD_DT FROM XTM_USER WHERE USER_CD=@USER_CD")
            db.setParam("@USER_CD", clsDB.Enum_dbType.STRING)
            db.setVal("@USER_CD", TEST_USER)
            db.execQuery(GetType(datUserRec), lst)
        End Using
        ' Throws if the user row is missing, which makes the test fail.
        Return CType(lst(0), datUserRec)
    End Function

    ''' <summary>製品とこの端末の使用端末登録の全行を文字列にする（書込みが無いことの比較用）。</summary>
    Private Shared Function licenceRows() As String
        ' Builds a before-and-after snapshot. The "o" round-trip format keeps the full LASTUPD_DT,
        ' so any rewrite of the timestamp shows up as a difference.
        Dim sb As New Text.StringBuilder
        Dim lst As New ArrayList
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQL("SELECT PRD_NO, HASH_CD, LASTUPD_DT FROM XTM_PRODUCT ORDER BY PRD_NO")
            db.execQuery(GetType(datProductRec), lst)
            For Each r As datProductRec In lst
                sb.Append(r.PRD_NO).Append("|").Append(r.HASH_CD).Append("|").Append(r.LASTUPD_DT.ToString("o")).Append(";")
            Next
            lst.Clear()
            db.setSQL("SELECT PRD_NO, HOST_NM, HASH_CD FROM XTM_ACTIVATION ORDER BY PRD_NO, HOST_NM")
            db.execQuery(GetType(datActivationRec), lst)
            For Each r As datActivationRec In lst
                sb.Append(r.PRD_NO).Append("|").Append(r.HOST_NM).Append("|").Append(r.HASH_CD).Append(";")
            Next
        End Using
        Return sb.ToString
    End Function

    ''' <summary>メニューの特別ボタンと同じく clsMenuCtrl.displayPG で開き、開いた画面を返す。</summary>
    Friend Shared Function openFromMenu(Of T As Form)(ByVal fncId As String, ByVal fncNm As String, ByVal closed As List(Of String)) As T
        Dim menu As New BT4MENU.clsMenuCtrl
        ' The callback receives the function ID when the screen closes, which is how the tests
        ' check that the menu button is given back.
        menu.setSpePtr(New Action(Of String)(AddressOf closed.Add))
        ' loadAsm takes the first three characters of the function ID ("XSY").
        Assert.True(menu.displayPG(menu.loadAsm(fncId.Substring(0, 3)), fncId, fncNm))
        ' Lets the non-modal form show. Single then fails if there is not exactly one open form of
        ' that type.
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    Friend Shared Function ctl(Of T As Control)(ByVal frm As Form, ByVal name As String) As T
        ' Searches nested containers too; Single fails if the name is missing or appears more than
        ' once.
        Return CType(frm.Controls.Find(name, True).Single(), T)
    End Function

    Private Shared Sub enterPasswords(ByVal frm As Form, ByVal current As String, ByVal newPwd As String, ByVal confirm As String)
        ctl(Of TextBox)(frm, "txt009XSY040F010").Text = current
        ctl(Of TextBox)(frm, "txt011XSY040F010").Text = newPwd
        ctl(Of TextBox)(frm, "txt013XSY040F010").Text = confirm
    End Sub

    ''' <summary>入力エラー一覧（XCM020F010）の（項目, エラー内容）を読み、一覧を閉じる。</summary>
    Friend Shared Function takeErrorList(ByVal owner As Form) As List(Of String)
        ' Lets the error list open. It is owned by the screen, which stays disabled until the list
        ' is closed.
        Application.DoEvents()
        Dim errFrm As Form = owner.OwnedForms.Single(Function(f) f.Name = "XCM020F010")
        Dim rows As New List(Of String)
        For Each r As DataGridViewRow In ctl(Of DataGridView)(errFrm, "dgv002XCM020F010").Rows
            ' Cell 1 is the item and cell 2 is the error message, joined as "item:message".
            rows.Add(CStr(r.Cells(1).Value) & ":" & CStr(r.Cells(2).Value))
        Next
        errFrm.Close()
        Application.DoEvents()
        Return rows
    End Function

    <Fact>
    Public Sub PasswordChangeStoresNewHashAndChangeDateAndReturnsToMenu()
        seedUser("old-pass")
        Try
            Dim closed As New List(Of String)
            Dim frm As XSY.XSY040F010 = openFromMenu(Of XSY.XSY040F010)("XSY040F010", "パスワード変更", closed)
            Assert.Equal(TEST_USER & "　テスト使用者", ctl(Of Label)(frm, "lbl007XSY040F010").Text)
            enterPasswords(frm, "old-pass", "new-pass", "new-pass")
            ' Two seconds of slack on each side allows for clock resolution and the time the save
            ' takes.
            Dim startDt As DateTime = DateTime.Now.AddSeconds(-2)

            ' Collects the texts of the message boxes shown inside this block, for exact
            ' comparison.
            Using w As New MsgBoxWatcher()
                ctl(Of Button)(frm, "btn004XSY040F010").PerformClick()
                Application.DoEvents()
                Assert.Equal({"パスワード変更処理が終了しました。" & vbCrLf}, w.Texts)
            End Using

            Dim rec As datUserRec = readUser()
            Assert.Equal(expectedHash("new-pass"), rec.PASSWORD)
            ' The date must be within the window around the click, so it cannot still be the seed
            ' date.
            Assert.InRange(rec.LASTPASSWDUPD_DT, startDt, DateTime.Now.AddSeconds(2))
            '閉じてメニューのボタンを戻す
            Assert.True(frm.IsDisposed)
            Assert.Equal({"XSY040F010"}, closed)
        Finally
            deleteUser()
        End Try
    End Sub

    <Fact>
    Public Sub PasswordChangeRefusesWrongCurrentMismatchAndBlankWithoutWriting()
        seedUser("old-pass")
        Try
            Dim closed As New List(Of String)
            Dim frm As XSY.XSY040F010 = openFromMenu(Of XSY.XSY040F010)("XSY040F010", "パスワード変更", closed)

            '現在のパスワードが違う
            enterPasswords(frm, "wrong-pass", "new-pass", "new-pass")
            Using w As New MsgBoxWatcher()
                ' F7KeyProc returns True even when the change is refused; the refusal shows only
                ' in the message, and the form stays open.
                Assert.True(frm.F7KeyProc())
                Application.DoEvents()
                Assert.Equal({"現在のパスワードが正しくないため、変更できません。"}, w.Texts)
            End Using
            Assert.False(frm.IsDisposed)

            '新しいパスワードと確認が違う
            enterPasswords(frm, "old-pass", "new-pass", "new-pasS")
            Assert.True(frm.F7KeyProc())
            ' The screen is disabled while the error list it owns is open, and enabled again after
            ' takeErrorList closes the list.
            Assert.False(frm.Enabled)
            Assert.Equal({"新しいパスワード（確認）:新しいパスワードと確認のパスワードが一致しないため、変更できません。"}, takeErrorList(frm))
            Assert.True(frm.Enabled)

            '未入力
            enterPasswords(frm, "", "", "")
            Assert.True(frm.F7KeyProc())
            Assert.Equal({"現在のパスワード:入力されていません。", "新しいパスワード:入力されていません。", "新しいパスワード（確認）:入力されていません。"},
                         takeErrorList(frm))

            Dim rec As datUserRec = readUser()
            Assert.Equal(expectedHash("old-pass"), rec.PASSWORD)
            ' The change date is still the seed date, so no refused attempt wrote to the user row.
            Assert.Equal(SEED_DT, rec.LASTPASSWDUPD_DT)
            Assert.Empty(closed)
            ' Closing the screen is what reports the function ID back to the menu.
            frm.Close()
            Assert.Equal({"XSY040F010"}, closed)
        Finally
            deleteUser()
        End Try
    End Sub

    <Fact>
    Public Sub LicenceRegistrationShowsProductsAndRefusesKeyWithoutWriting()
        ' Snapshot taken before the screen opens, compared again after the refused key.
        Dim before As String = licenceRows()
        Dim closed As New List(Of String)
        Dim frm As XSY.XSY030F010 = openFromMenu(Of XSY.XSY030F010)("XSY030F010", "ライセンス登録", closed)
        Try
            Assert.Equal(clsConst.CST_HOST_NM, ctl(Of Label)(frm, "lbl007XSY030F010").Text)
            Dim dgv As DataGridView = ctl(Of DataGridView)(frm, "dgv008XSY030F010")
            ' Picks the row for product 1 and checks all four cells: number, name, a count and
            ' registration status.
            Dim row As DataGridViewRow = dgv.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(0).Value) = "1")
            Assert.Equal({"1", "貸出履歴", "0", "未登録"}, row.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)).ToArray())

            dgv.CurrentCell = row.Cells(0)
            ' The key has the 40-character shape but is not a valid key, so registration is
            ' refused.
            ctl(Of TextBox)(frm, "txt010XSY030F010").Text = "0123456789ABCDEF0123456789ABCDEF01234567"
            Using w As New MsgBoxWatcher()
                ctl(Of Button)(frm, "btn004XSY030F010").PerformClick()
                Application.DoEvents()
                Assert.Equal({"ライセンスキーが正しくないため、登録できません。"}, w.Texts)
            End Using

            Assert.Equal(before, licenceRows())
            Assert.Equal("未登録", CStr(row.Cells(3).Value))
        Finally
            ' Closing in Finally keeps a failed assertion from leaving the form open for later
            ' tests.
            frm.Close()
        End Try
        Assert.Equal({"XSY030F010"}, closed)
    End Sub

End Class

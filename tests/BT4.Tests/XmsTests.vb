Imports System.Reflection
Imports System.Security.Cryptography

''' <summary>
''' XMS（マスタ保守）のテスト。画面は LMS010F010 と同じく呼出し元の frmBase から nextForm で開き、
''' 入力して画面のキー処理（F7 保存・F5 削除・F11 新規）を呼び、データベースと画面を確かめる。
''' 行の選択は画面と同じ道筋（一覧のクリック、入力項目の Validated）で行う。
''' テストの行は、シードに無いキー（プロセスIDを含む）でテストの中だけで作って消す。
''' </summary>
<Collection("XSY")>
Public Class XmsTests

    ''' <summary>
    ''' The process id makes the test keys differ from the seed data and from other runs at the same
    ''' time.
    ''' </summary>
    Private Shared ReadOnly PID As Integer = Process.GetCurrentProcess().Id
    ''' <summary>
    ''' For example, process id 4321 gives "TXMS4321". The same value is used as the user code in
    ''' XTM_USER.
    ''' </summary>
    Private Shared ReadOnly STAFF_CD As String = "TXMS" & PID.ToString
    ''' <summary>
    ''' For process id 4321 this gives "Z21", three characters to match ByteLength 3 of MNGITEM_CD.
    ''' Processes whose ids share the last two digits get the same keys.
    ''' </summary>
    Private Shared ReadOnly ITEM_A As String = "Z" & (PID Mod 100).ToString("00")
    Private Shared ReadOnly ITEM_B As String = "Y" & (PID Mod 100).ToString("00")

    Shared Sub New()
        clsSysMst.ctlConfigData = New clsConfig().getConfig
    End Sub

#Region "画面・データの補助"
    ''' <summary>子画面の戻りを記録する呼出し元（LMS010F010 の役）。</summary>
    Private Class OwnerForm
        Inherits frmBase
        ''' <summary>
        ''' Each rcvData call appends "return:key". The tests expect a single "CLOSE:&lt;screen
        ''' name&gt;" when the child screen closes.
        ''' </summary>
        Public ReadOnly Received As New List(Of String)
        Public Overrides Sub rcvData(ByVal ret As frmBase.Enum_FormReturn, ByVal de As DictionaryEntry)
            Received.Add(ret.ToString & ":" & CStr(de.Key))
        End Sub
    End Class

    ''' <summary>
    ''' LMS080F020 と同じ設定の XMS000F030 派生画面（区分１グループ：管理物コードが検索キー）。
    ''' 保存・削除のフックは同じ行を LTM_DIV2_GRP に写す／消す。写す値は、同じトランザクションで基底が書いた行から読む。
    ''' </summary>
    Private Class Div1GrpForm
        Inherits XMS.XMS000F030
        Public ReadOnly txtItem As New XCM.BT_TextBox With {.Name = "txtItem", .Location = New Point(160, 50), .Size = New Size(45, 22)}
        Public ReadOnly txtCd As New XCM.BT_TextBox With {.Name = "txtCd", .Location = New Point(330, 95), .Size = New Size(39, 22)}
        Public ReadOnly txtNm As New XCM.BT_TextBox With {.Name = "txtNm", .Location = New Point(330, 123), .Size = New Size(167, 22)}
        Public ReadOnly txtRnm As New XCM.BT_TextBox With {.Name = "txtRnm", .Location = New Point(330, 151), .Size = New Size(91, 22)}
        Public ReadOnly numOrd As New XCM.BT_Number With {.Name = "numOrd", .Location = New Point(621, 94), .Size = New Size(39, 22)}
        ''' <summary>
        ''' When True, the update hook throws after both of its writes, so the test can check that
        ''' the whole save rolls back.
        ''' </summary>
        Public FailHook As Boolean = False
        ''' <summary>
        ''' Records the order of hook calls, for example "update" then "delete" for one save.
        ''' </summary>
        Public ReadOnly HookCalls As New List(Of String)

        ''' <summary>
        ''' The Columns list binds each input to a column. MNGITEM_CD is the hidden search key, and
        ''' the sort is MNGITEM_CD, then DSPORDER descending, then DIV1_GRP_CD. This is why 乙 (order
        ''' 5) lists before 甲 (order 1).
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.Controls.AddRange(New Control() {txtItem, txtCd, txtNm, txtRnm, numOrd})
            Me.Columns.Add(New XMS.clsColumn With {.ColumnName = "MNGITEM_CD", .Caption = "管理物コード", .Control = txtItem, .PrimaryKey = True, .Required = True, .SearchItem = True, .SortItemNo = 1, .Visible = False, .ByteLength = 3, .HeaderByteLength = 6})
            Me.Columns.Add(New XMS.clsColumn With {.ColumnName = "DIV1_GRP_CD", .Caption = "グループコード", .Control = txtCd, .PrimaryKey = True, .Required = True, .SortItemNo = 3, .ByteLength = 3, .HeaderByteLength = 14})
            Me.Columns.Add(New XMS.clsColumn With {.ColumnName = "DIV1_GRP_NM", .Caption = "区分１グループ", .Control = txtNm, .Required = True, .ByteLength = 20, .HeaderByteLength = 14})
            Me.Columns.Add(New XMS.clsColumn With {.ColumnName = "DIV1_GRP_RNM", .Caption = "略称", .Control = txtRnm, .Required = True, .ByteLength = 10, .HeaderByteLength = 6})
            Me.Columns.Add(New XMS.clsColumn With {.ColumnName = "DSPORDER", .Caption = "表示順", .Control = numOrd, .DbType = XCM.clsDB.Enum_dbType.NUMBER, .SortItemNo = 2, .SortOrder = XMS.clsColumn.ENUM_SORT_ORDER.DESC, .ByteLength = 4, .HeaderByteLength = 6})
            ' Keeps the search key in txtItem after a save and after F11; the tests assert that it
            ' stays.
            Me.SearchKeyClear = False
            ' Limits the list to the two test items, so the grid starts with exactly the three
            ' seeded rows.
            Me.SelectText = "SELECT MNGITEM_CD, DIV1_GRP_CD, DIV1_GRP_NM, DIV1_GRP_RNM, DSPORDER FROM LTM_DIV1_GRP WHERE MNGITEM_CD IN ('" & ITEM_A & "', '" & ITEM_B & "')"
            Me.TableName = "LTM_DIV1_GRP"
            Me.Name = "Div1GrpForm"
        End Sub

        ''' <summary>
        ''' Runs the base step, records "update", then calls the delete hook (which records
        ''' "delete") to drop any old copy. It then copies the row that the base just wrote in the
        ''' same transaction, by selecting it from TableName.
        ''' </summary>
        Public Overrides Sub modifyDataExUpdate(ByVal db As XCM.clsDB)
            MyBase.modifyDataExUpdate(db)
            HookCalls.Add("update")
            modifyDataExDelete(db)
            db.setSQL("INSERT INTO LTM_DIV2_GRP (MNGITEM_CD, DIV2_GRP_CD, DIV2_GRP_NM, DIV2_GRP_RNM, DSPORDER)" &
                      " SELECT MNGITEM_CD, DIV1_GRP_CD, DIV1_GRP_NM, DIV1_GRP_RNM, DSPORDER FROM " & TableName &
                      " WHERE MNGITEM_CD=@MNGITEM_CD AND DIV1_GRP_CD=@DIV1_GRP_CD", False)
            ' Parameters are bound after setSQL, because each statement gets its own parameters.
            setKeys(db)
            db.execNonQuery(False)
            ' Throws only after both writes, so the test can see that the base write and the hook
            ' writes are undone together.
            If FailHook Then
                Throw New InvalidOperationException("フックの失敗")
            End If
        End Sub

        Public Overrides Sub modifyDataExDelete(ByVal db As XCM.clsDB)
            MyBase.modifyDataExDelete(db)
            HookCalls.Add("delete")
            ' DIV2_GRP_CD is compared with @DIV1_GRP_CD so the same setKeys serves both hooks.
            db.setSQL("DELETE FROM LTM_DIV2_GRP WHERE MNGITEM_CD=@MNGITEM_CD AND DIV2_GRP_CD=@DIV1_GRP_CD", False)
            setKeys(db)
            db.execNonQuery(False)
        End Sub

        ''' <summary>
        ''' Key values come from the inputs, not the grid, so they reflect what the user is saving
        ''' or deleting.
        ''' </summary>
        Private Sub setKeys(ByVal db As XCM.clsDB)
            db.setParam("@MNGITEM_CD", XCM.clsDB.Enum_dbType.STRING)
            db.setParam("@DIV1_GRP_CD", XCM.clsDB.Enum_dbType.STRING)
            db.setVal("@MNGITEM_CD", txtItem.Text)
            db.setVal("@DIV1_GRP_CD", txtCd.Text)
        End Sub
    End Class

    Private Shared Function openScreen(Of T As Form)(ByVal owner As OwnerForm, ByVal frm As T) As T
        ' The owner is shown and messages are pumped before nextForm. nextForm must report True,
        ' and the second DoEvents lets the child screen finish loading.
        owner.Show()
        Application.DoEvents()
        Assert.True(owner.nextForm(frm))
        Application.DoEvents()
        Return frm
    End Function

    Private Shared Function ctl(Of T As Control)(ByVal frm As Form, ByVal name As String) As T
        ' Unlike the module's ctl, Single fails if the name matches no control or more than one.
        Return CType(frm.Controls.Find(name, True).Single(), T)
    End Function

    Private Shared Function grid(ByVal frm As Form) As DataGridView
        Return ctl(Of DataGridView)(frm, "dgv001XMS000F020")
    End Function

    ''' <summary>一覧の列の値（表示順）</summary>
    Private Shared Function gridValues(ByVal frm As Form, ByVal column As String) As String()
        ' Values are read in display order; an empty cell becomes "".
        Return grid(frm).Rows.Cast(Of DataGridViewRow)().Select(Function(r) Convert.ToString(r.Cells(column).Value)).ToArray()
    End Function

    ''' <summary>一覧の行をクリックしたときと同じく CellClick を起こす。</summary>
    Private Shared Sub clickRow(ByVal frm As Form, ByVal column As String, ByVal value As String)
        Dim dgv As DataGridView = grid(frm)
        ' Exactly one row must hold the value. The protected OnCellClick is then invoked by
        ' reflection, so the screen's CellClick handling runs as if the user had clicked the first
        ' cell of that row.
        Dim idx As Integer = dgv.Rows.Cast(Of DataGridViewRow)().Single(Function(r) Convert.ToString(r.Cells(column).Value) = value).Index
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dgv, New Object() {New DataGridViewCellEventArgs(0, idx)})
    End Sub

    ''' <summary>入力項目を離れたときと同じく Validated を起こす。</summary>
    Private Shared Sub leave(ByVal c As Control)
        ' Raises only Validated; focus and Validating are not involved.
        GetType(Control).GetMethod("OnValidated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>入力エラー一覧（XCM020F010）の「項目:エラー内容」を読み、一覧を閉じる。</summary>
    Private Shared Function takeErrorList(ByVal frm As Form) As String()
        ' Pumps messages so the error list opens. It then requires exactly one owned XCM020F010
        ' and reads cells 1 and 2 of each row. Closing it leaves room for the next save to open a
        ' new one.
        Application.DoEvents()
        Dim errFrm As Form = frm.OwnedForms.Single(Function(f) f.Name = "XCM020F010")
        Dim rows As String() = ctl(Of DataGridView)(errFrm, "dgv002XCM020F010").Rows.Cast(Of DataGridViewRow)().
            Select(Function(r) CStr(r.Cells(1).Value) & ":" & CStr(r.Cells(2).Value)).ToArray()
        errFrm.Close()
        Application.DoEvents()
        Return rows
    End Function

    Private Shared Function sha1Hex(ByVal s As String) As String
        Using sha As SHA1 = SHA1.Create()
            ' Produces uppercase hex without dashes. The user test compares the stored password
            ' with sha1Hex("BT4" & entered password).
            Return BitConverter.ToString(sha.ComputeHash(Text.Encoding.UTF8.GetBytes(s))).Replace("-", "")
        End Using
    End Function

    ''' <summary>
    ''' Runs before each staff test and again in its Finally, so a failed run leaves no TXMS row.
    ''' </summary>
    Private Shared Sub cleanStaff()
        exec("DELETE FROM XTM_USER WHERE USER_CD=@P0", STAFF_CD)
        exec("DELETE FROM XTM_STAFF WHERE STAFF_CD=@P0", STAFF_CD)
    End Sub

    Private Shared Sub cleanGroups()
        exec("DELETE FROM LTM_DIV1_GRP WHERE MNGITEM_CD IN (@P0, @P1)", ITEM_A, ITEM_B)
        exec("DELETE FROM LTM_DIV2_GRP WHERE MNGITEM_CD IN (@P0, @P1)", ITEM_A, ITEM_B)
    End Sub
#End Region

#Region "職員・使用者・病院名の画面"
    <Fact>
    Public Sub StaffScreenAddsChangesAndDeletesStaff()
        cleanStaff()
        Dim owner As New OwnerForm
        Try
            Dim frm As XMS.XMS020F010 = openScreen(owner, New XMS.XMS020F010)
            '職員の帳票は無いので、ﾌﾟﾚﾋﾞｭｰ・印刷のボタンは出さない
            Assert.False(ctl(Of Button)(frm, "btn004XMS000F010").Visible Or ctl(Of Button)(frm, "btn005XMS000F010").Visible)

            '追加：コード・名前・職員区分（コンボ）・表示順を入力して保存(F7)
            ctl(Of TextBox)(frm, "txt002XMS020F010").Text = STAFF_CD
            ' Raises Validated on the code field, as leaving it would, before the other inputs are
            ' filled.
            leave(ctl(Of TextBox)(frm, "txt002XMS020F010"))
            ctl(Of TextBox)(frm, "txt004XMS020F010").Text = "試験　太郎"
            ' The same value later shows as 医師 in the grid and in the division label.
            ctl(Of ComboBox)(frm, "cmb006XMS020F010").SelectedValue = "01"
            ctl(Of TextBox)(frm, "num009XMS020F010").Text = "7"
            Assert.True(frm.F7KeyProc())
            Assert.Equal({STAFF_CD & "|試験　太郎|01|7"}, rows("SELECT STAFF_CD, STAFF_NM, STAFFDIV_CD, DSPORDER FROM XTM_STAFF WHERE STAFF_CD=@P0", STAFF_CD))
            '一覧は表示順（DSPORDER）の順で、区分名も表示する
            Dim orders As Integer() = gridValues(frm, "DSPORDER").Select(Function(v) If(v = "", 0, CInt(v))).ToArray()
            Assert.Equal(orders.OrderBy(Function(n) n).ToArray(), orders)
            Assert.Contains("医師", gridValues(frm, "STAFFDIV_NM"))

            '変更：一覧の行をクリックして名前を変え、保存
            ctl(Of Button)(frm, "btn008XMS000F010").Focus()
            ' F11 clears the inputs for a new entry, as the next check on the name shows.
            frm.F11KeyProc()
            Assert.Equal("", ctl(Of TextBox)(frm, "txt004XMS020F010").Text)
            ' Clicking the row fills the inputs and the division label from the stored row.
            clickRow(frm, "STAFF_CD", STAFF_CD)
            Assert.Equal("試験　太郎", ctl(Of TextBox)(frm, "txt004XMS020F010").Text)
            Assert.Equal("医師", ctl(Of Label)(frm, "lbl007XMS020F010").Text)
            ctl(Of TextBox)(frm, "txt004XMS020F010").Text = "試験　次郎"
            ctl(Of ComboBox)(frm, "cmb006XMS020F010").SelectedValue = "03"
            Assert.True(frm.F7KeyProc())
            Assert.Equal({STAFF_CD & "|試験　次郎|03|7"}, rows("SELECT STAFF_CD, STAFF_NM, STAFFDIV_CD, DSPORDER FROM XTM_STAFF WHERE STAFF_CD=@P0", STAFF_CD))

            '削除：確認に「いいえ」なら残り、「はい」で消える
            Using w As New MsgBoxWatcher(DialogResult.No, DialogResult.Yes)
                ' MsgBoxWatcher answers No to the first prompt and Yes to the second. The first F5
                ' still returns True but keeps the row, and the second deletes it.
                Assert.True(frm.F5KeyProc())
                Assert.Single(rows("SELECT STAFF_CD FROM XTM_STAFF WHERE STAFF_CD=@P0", STAFF_CD))
                Assert.True(frm.F5KeyProc())
                Assert.Equal({"削除しますか？", "削除しますか？"}, w.Texts)
            End Using
            Assert.Empty(rows("SELECT STAFF_CD FROM XTM_STAFF WHERE STAFF_CD=@P0", STAFF_CD))
            Assert.DoesNotContain(STAFF_CD, gridValues(frm, "STAFF_CD"))
            ' After a delete the code field is cleared.
            Assert.Equal("", ctl(Of TextBox)(frm, "txt002XMS020F010").Text)

            '閉じると呼出し元に戻る
            frm.F12KeyProc()
            ' Pumping messages lets the close reach the owner through rcvData.
            Application.DoEvents()
            Assert.Equal({"CLOSE:XMS020F010"}, owner.Received)
        Finally
            owner.Close()
            cleanStaff()
        End Try
    End Sub

    <Fact>
    Public Sub UserScreenStoresPasswordHashAndRightsAndKeepsPasswordWhenBlank()
        cleanStaff()
        exec("INSERT INTO XTM_STAFF (STAFF_CD, STAFF_NM, STAFFDIV_CD, DSPORDER) VALUES (@P0, @P1, '03', 1)", STAFF_CD, "試験　使用者")
        Dim owner As New OwnerForm
        Try
            Dim frm As XMS.XMS030F010 = openScreen(owner, New XMS.XMS030F010)
            '使用者の帳票は無いので、ﾌﾟﾚﾋﾞｭｰ・印刷のボタンは出さない
            Assert.False(ctl(Of Button)(frm, "btn004XMS000F010").Visible Or ctl(Of Button)(frm, "btn005XMS000F010").Visible)
            Dim rights As DataGridView = ctl(Of DataGridView)(frm, "dgv009XMS030F010")
            Assert.NotEmpty(rights.Rows)
            ' The row Tag holds a function number. Its flag sits in a 400-character string stored
            ' as 20 characters per column. For example, fncNo 25 gives (24 \ 20) + 1 = 2, so the
            ' column is ENABLED_FLG2; its slice starts at 20, with '1' at position 4. fncNo 1 to
            ' 20 stay in ENABLED_FLG.
            Dim fncNo As Integer = CInt(rights.Rows(0).Tag)
            Dim expectedFlg As Char() = New String("0"c, 400).ToCharArray
            expectedFlg(fncNo - 1) = "1"c
            Dim flgCol As String = If(fncNo <= 20, "ENABLED_FLG", "ENABLED_FLG" & ((fncNo - 1) \ 20 + 1).ToString)
            ' The 20-character slice that the chosen flag column should hold after saving.
            Dim flgText As String = New String(expectedFlg, ((fncNo - 1) \ 20) * 20, 20)

            '追加：職員を選び、パスワードと業務の使用可否を入力して保存
            Dim cmb As ComboBox = ctl(Of ComboBox)(frm, "cmb002XMS030F010")
            cmb.SelectedValue = STAFF_CD
            ' Leaving the staff combo fills the name label from XTM_STAFF.
            leave(cmb)
            Assert.Equal("試験　使用者", ctl(Of Label)(frm, "lbl003XMS030F010").Text)
            ctl(Of TextBox)(frm, "txt005XMS030F010").Text = "pass-1"
            ctl(Of TextBox)(frm, "txt007XMS030F010").Text = "pass-1"
            ' Column 2 is the checkbox for the function's enabled flag.
            rights.Rows(0).Cells(2).Value = True
            Assert.True(frm.F7KeyProc())
            Assert.Equal({sha1Hex("BT4pass-1") & "|" & flgText},
                         rows("SELECT PASSWORD, " & flgCol & " FROM XTM_USER WHERE USER_CD=@P0", STAFF_CD))
            Assert.Contains("試験　使用者", gridValues(frm, "STAFF_NM"))

            '変更：行を選ぶと使用可否が表示される。パスワード空欄で使用可否だけ変えるとパスワードは変わらない
            frm.F11KeyProc()
            Assert.False(CBool(rights.Rows(0).Cells(2).Value))
            clickRow(frm, "USER_CD", STAFF_CD)
            Assert.True(CBool(rights.Rows(0).Cells(2).Value))
            ' Selecting a row never shows the password; the field stays blank.
            Assert.Equal("", ctl(Of TextBox)(frm, "txt005XMS030F010").Text)
            rights.Rows(0).Cells(2).Value = False
            Assert.True(frm.F7KeyProc())
            ' Saving with a blank password keeps the stored hash, while the flag slice goes back
            ' to all zeros.
            Assert.Equal({sha1Hex("BT4pass-1") & "|" & New String("0"c, 20)},
                         rows("SELECT PASSWORD, " & flgCol & " FROM XTM_USER WHERE USER_CD=@P0", STAFF_CD))

            '削除
            Using w As New MsgBoxWatcher(DialogResult.Yes)
                Assert.True(frm.F5KeyProc())
            End Using
            Assert.Empty(rows("SELECT USER_CD FROM XTM_USER WHERE USER_CD=@P0", STAFF_CD))
            ' Closing the form directly also sends CLOSE to the owner.
            frm.Close()
            Application.DoEvents()
            Assert.Equal({"CLOSE:XMS030F010"}, owner.Received)
        Finally
            owner.Close()
            cleanStaff()
        End Try
    End Sub

    <Fact>
    Public Sub UserScreenNeedsPasswordForNewUserAndMatchingConfirmation()
        cleanStaff()
        exec("INSERT INTO XTM_STAFF (STAFF_CD, STAFF_NM, STAFFDIV_CD, DSPORDER) VALUES (@P0, @P1, '03', 1)", STAFF_CD, "試験　使用者")
        Dim owner As New OwnerForm
        Try
            Dim frm As XMS.XMS030F010 = openScreen(owner, New XMS.XMS030F010)
            ' No Validated is raised here; the save is checked on the selected staff alone.
            ctl(Of ComboBox)(frm, "cmb002XMS030F010").SelectedValue = STAFF_CD
            Assert.True(frm.F7KeyProc())
            Assert.Equal({"パスワード:入力されていません。"}, takeErrorList(frm))
            ctl(Of TextBox)(frm, "txt005XMS030F010").Text = "pass-1"
            ctl(Of TextBox)(frm, "txt007XMS030F010").Text = "pass-2"
            Assert.True(frm.F7KeyProc())
            Assert.Equal({"パスワード（確認）:パスワードと確認のパスワードが一致しないため、保存できません。"}, takeErrorList(frm))
            ' Neither failed save created a user row.
            Assert.Empty(rows("SELECT USER_CD FROM XTM_USER WHERE USER_CD=@P0", STAFF_CD))
        Finally
            owner.Close()
            cleanStaff()
        End Try
    End Sub

    <Fact>
    Public Sub HospitalNameScreenShowsAndSavesTheLoginHospitalName()
        ' Snapshot of the single row with ID 1, as "name|user|date", used for the first check and
        ' to restore the row in Finally.
        Dim before As String() = rows("SELECT HSP_NM, LASTUPDUSER_CD, LASTUPD_DT FROM XTM_HSPNAME WHERE ID='1'")
        Dim owner As New OwnerForm
        Try
            Dim frm As XMS.XMS040F010 = openScreen(owner, New XMS.XMS040F010)
            Dim txt As TextBox = ctl(Of TextBox)(frm, "txt002XMS040F010")
            Assert.Equal(before(0).Split("|"c)(0), txt.Text)
            txt.Text = "試験病院" & PID.ToString
            Using w As New MsgBoxWatcher()
                Assert.True(frm.F7KeyProc())
                ' The completion message ends with vbCrLf.
                Assert.Equal({"病院名の保存処理が終了しました。" & vbCrLf}, w.Texts)
            End Using
            Assert.Equal({"試験病院" & PID.ToString}, rows("SELECT HSP_NM FROM XTM_HSPNAME WHERE ID='1'"))

            '空欄は保存しない
            txt.Text = ""
            Assert.True(frm.F7KeyProc())
            ' A blank name is reported and the stored name stays as it was.
            Assert.Equal({"病院名:入力されていません。"}, takeErrorList(frm))
            Assert.Equal({"試験病院" & PID.ToString}, rows("SELECT HSP_NM FROM XTM_HSPNAME WHERE ID='1'"))
        Finally
            owner.Close()
            ' Writes the snapshot's name, user and date back so the shared row is left as found.
            Dim old As String() = before(0).Split("|"c)
            Using db As New clsDB(clsSysMst.ctlConfigData, False)
                db.setSQL("UPDATE XTM_HSPNAME SET HSP_NM=@NM, LASTUPDUSER_CD=@USR, LASTUPD_DT=@DT WHERE ID='1'")
                db.setParam("@NM", clsDB.Enum_dbType.STRING)
                db.setParam("@USR", clsDB.Enum_dbType.STRING)
                db.setParam("@DT", clsDB.Enum_dbType.DATE)
                db.setVal("@NM", old(0))
                db.setVal("@USR", old(1))
                db.setVal("@DT", DateTime.Parse(old(2)))
                db.execNonQuery()
            End Using
        End Try
    End Sub
#End Region

#Region "マスタ保守の基底"
    <Fact>
    Public Sub MasterBaseListsBySearchKeyAndAddsChangesDeletesWithItsHook()
        cleanGroups()
        ' Seed: ITEM_A has 001 甲 (order 1) and 002 乙 (order 5), and ITEM_B has 001 丙, so filtering
        ' and the descending order can be checked.
        exec("INSERT INTO LTM_DIV1_GRP (MNGITEM_CD, DIV1_GRP_CD, DIV1_GRP_NM, DIV1_GRP_RNM, DSPORDER) VALUES (@P0, '001', N'甲', N'甲', 1)", ITEM_A)
        exec("INSERT INTO LTM_DIV1_GRP (MNGITEM_CD, DIV1_GRP_CD, DIV1_GRP_NM, DIV1_GRP_RNM, DSPORDER) VALUES (@P0, '002', N'乙', N'乙', 5)", ITEM_A)
        exec("INSERT INTO LTM_DIV1_GRP (MNGITEM_CD, DIV1_GRP_CD, DIV1_GRP_NM, DIV1_GRP_RNM, DSPORDER) VALUES (@P0, '001', N'丙', N'丙', 1)", ITEM_B)
        Dim owner As New OwnerForm
        Try
            Dim frm As Div1GrpForm = openScreen(owner, New Div1GrpForm)
            Assert.Equal(3, grid(frm).Rows.Count)

            '検索キー（管理物）を入れて F11：その管理物の行だけ、表示順の降順（SortOrder DESC）
            frm.txtItem.Text = ITEM_A
            ' F11 with a search key lists only that item's rows, highest DSPORDER first.
            frm.F11KeyProc()
            Assert.Equal({"乙", "甲"}, gridValues(frm, "DIV1_GRP_NM"))

            '追加：フックが同じトランザクションで基底の書いた行を LTM_DIV2_GRP に写す
            frm.txtCd.Text = "003"
            frm.txtNm.Text = "丁"
            frm.txtRnm.Text = "丁"
            frm.numOrd.Text = "9"
            Assert.True(frm.F7KeyProc())
            ' One save ran the update hook, which itself called the delete hook.
            Assert.Equal({"update", "delete"}, frm.HookCalls)
            Assert.Equal({ITEM_A & "|003|丁|丁|9"}, rows("SELECT MNGITEM_CD, DIV1_GRP_CD, DIV1_GRP_NM, DIV1_GRP_RNM, DSPORDER FROM LTM_DIV1_GRP WHERE MNGITEM_CD=@P0 AND DIV1_GRP_CD='003'", ITEM_A))
            Assert.Equal({ITEM_A & "|003|丁|丁|9"}, rows("SELECT MNGITEM_CD, DIV2_GRP_CD, DIV2_GRP_NM, DIV2_GRP_RNM, DSPORDER FROM LTM_DIV2_GRP WHERE MNGITEM_CD=@P0", ITEM_A))
            ' The new row, with order 9, lists first.
            Assert.Equal({"丁", "乙", "甲"}, gridValues(frm, "DIV1_GRP_NM"))
            '保存後も検索キーは残る（SearchKeyClear=False）
            Assert.Equal(ITEM_A, frm.txtItem.Text)

            '変更：コードを入力して項目を離れると行が表示され、名前を変えて保存
            frm.F11KeyProc()
            Assert.Equal(ITEM_A, frm.txtItem.Text)
            Assert.Equal("", frm.txtNm.Text)
            frm.txtCd.Text = "002"
            Using cmn As New XMS.clsMstMenteCom(frm)
                ' Fills the inputs from the stored row whose keys match the item and code entered,
                ' as leaving the code field does.
                cmn.selectRowFromData()
            End Using
            Assert.Equal("乙", frm.txtNm.Text)
            Assert.Equal("5", frm.numOrd.Text)
            frm.txtNm.Text = "乙二"
            Assert.True(frm.F7KeyProc())
            Assert.Equal({ITEM_A & "|002|乙二|5"}, rows("SELECT MNGITEM_CD, DIV1_GRP_CD, DIV1_GRP_NM, DSPORDER FROM LTM_DIV1_GRP WHERE MNGITEM_CD=@P0 AND DIV1_GRP_CD='002'", ITEM_A))
            ' The update hook re-copied 002 with its new name, and the 003 copy is untouched.
            Assert.Equal({"002|乙二", "003|丁"}, rows("SELECT DIV2_GRP_CD, DIV2_GRP_NM FROM LTM_DIV2_GRP WHERE MNGITEM_CD=@P0 ORDER BY DIV2_GRP_CD", ITEM_A))

            '編集の制限（clsMstMenteCom.setEnabled）：保存ボタンを止めると F7 は何もしない
            Dim limits As New Hashtable From {{frm.btn006XMS000F010.Name, False}, {frm.btn007XMS000F010.Name, False}, {frm.txtItem.Name, True}}
            Using cmn As New XMS.clsMstMenteCom(frm)
                cmn.setEnabled(False, limits)
            End Using
            Assert.False(frm.txtNm.Enabled)
            Assert.True(frm.txtItem.Enabled)
            frm.txtNm.Text = "乙三"
            frm.HookCalls.Clear()
            ' With saving disabled, F7 still returns True but runs no hook and changes no row.
            Assert.True(frm.F7KeyProc())
            Assert.Empty(frm.HookCalls)
            Assert.Equal({"乙二"}, rows("SELECT DIV1_GRP_NM FROM LTM_DIV1_GRP WHERE MNGITEM_CD=@P0 AND DIV1_GRP_CD='002'", ITEM_A))
            Using cmn As New XMS.clsMstMenteCom(frm)
                ' Save buttons are re-enabled before the delete step.
                cmn.setEnabled(True, New Hashtable From {{frm.btn006XMS000F010.Name, True}, {frm.btn007XMS000F010.Name, True}})
            End Using

            '削除：一覧の行をクリックして F5、フックも同じ行を消す。他の管理物の行は残る
            clickRow(frm, "DIV1_GRP_CD", "003")
            Assert.Equal("丁", frm.txtNm.Text)
            frm.HookCalls.Clear()
            Using w As New MsgBoxWatcher(DialogResult.Yes)
                Assert.True(frm.F5KeyProc())
            End Using
            ' A delete runs only the delete hook.
            Assert.Equal({"delete"}, frm.HookCalls)
            Assert.Empty(rows("SELECT DIV1_GRP_CD FROM LTM_DIV1_GRP WHERE MNGITEM_CD=@P0 AND DIV1_GRP_CD='003'", ITEM_A))
            Assert.Equal({"002"}, rows("SELECT DIV2_GRP_CD FROM LTM_DIV2_GRP WHERE MNGITEM_CD=@P0", ITEM_A))
            Assert.Equal({"乙二", "甲"}, gridValues(frm, "DIV1_GRP_NM"))
            ' Rows of the other test item are never touched by this screen's saves or deletes.
            Assert.Equal({"丙"}, rows("SELECT DIV1_GRP_NM FROM LTM_DIV1_GRP WHERE MNGITEM_CD=@P0", ITEM_B))
        Finally
            owner.Close()
            cleanGroups()
        End Try
    End Sub

    <Fact>
    Public Sub HookFailureRollsBackTheBaseWriteOfTheSameSave()
        cleanGroups()
        Dim owner As New OwnerForm
        Try
            Dim frm As Div1GrpForm = openScreen(owner, New Div1GrpForm)
            frm.FailHook = True
            frm.txtItem.Text = ITEM_A
            frm.txtCd.Text = "001"
            frm.txtNm.Text = "甲"
            frm.txtRnm.Text = "甲"
            Using w As New MsgBoxWatcher()
                ' The save is started from the button, and two messages are expected: the general
                ' error text and the exception's own text.
                frm.btn006XMS000F010.PerformClick()
                Application.DoEvents()
                Assert.True(w.Saw("処理中にエラーが発生しました。"))
                Assert.True(w.Saw("フックの失敗"))
            End Using
            Assert.Equal({"update", "delete"}, frm.HookCalls)
            ' Both hooks ran, yet neither table has a row, so the base insert and the hook copy
            ' were rolled back together.
            Assert.Empty(rows("SELECT DIV1_GRP_CD FROM LTM_DIV1_GRP WHERE MNGITEM_CD=@P0", ITEM_A))
            Assert.Empty(rows("SELECT DIV2_GRP_CD FROM LTM_DIV2_GRP WHERE MNGITEM_CD=@P0", ITEM_A))
        Finally
            owner.Close()
            cleanGroups()
        End Try
    End Sub

    <Fact>
    Public Sub SaveChecksRequiredItemsDuplicateKeysAndRowsDeletedElsewhere()
        cleanStaff()
        exec("INSERT INTO XTM_STAFF (STAFF_CD, STAFF_NM, STAFFDIV_CD, DSPORDER) VALUES (@P0, @P1, '03', 1)", STAFF_CD, "登録済")
        Dim owner As New OwnerForm
        Try
            Dim frm As XMS.XMS020F010 = openScreen(owner, New XMS.XMS020F010)

            '必須項目が空
            Assert.True(frm.F7KeyProc())
            ' Both missing required items are reported in one list, code before name.
            Assert.Equal({"職員コード:入力されていません。", "職員名:入力されていません。"}, takeErrorList(frm))

            '新規入力のまま既にあるコードで保存：追加も上書きもしない
            ctl(Of TextBox)(frm, "txt002XMS020F010").Text = STAFF_CD
            ctl(Of TextBox)(frm, "txt004XMS020F010").Text = "上書き"
            ' A new entry with an existing code is rejected, and the stored name stays 登録済.
            Assert.True(frm.F7KeyProc())
            Assert.Equal({"職員コード:既に登録されています。"}, takeErrorList(frm))
            Assert.Equal({"登録済"}, rows("SELECT STAFF_NM FROM XTM_STAFF WHERE STAFF_CD=@P0", STAFF_CD))

            '表示中の行が他の端末で削除された：更新せず（行を作らず）、一覧から消える
            clickRow(frm, "STAFF_CD", STAFF_CD)
            ' The row shown on screen is deleted behind the screen's back before saving.
            exec("DELETE FROM XTM_STAFF WHERE STAFF_CD=@P0", STAFF_CD)
            ctl(Of TextBox)(frm, "txt004XMS020F010").Text = "変更"
            Using w As New MsgBoxWatcher()
                Assert.True(frm.F7KeyProc())
                Assert.Equal({"他の端末で削除されたため、更新できません。"}, w.Texts)
            End Using
            ' The save recreated no row, and the row has left the list.
            Assert.Empty(rows("SELECT STAFF_CD FROM XTM_STAFF WHERE STAFF_CD=@P0", STAFF_CD))
            Assert.DoesNotContain(STAFF_CD, gridValues(frm, "STAFF_CD"))
        Finally
            owner.Close()
            cleanStaff()
        End Try
    End Sub
#End Region

End Class

Imports System.IO
Imports System.Reflection

''' <summary>
''' 010_LMS（マスタ保守）のテスト。マスタ保守（LMS010F010）はメニューと同じく setParam → Show で開き、
''' その子画面は LMS010F010 と同じく呼出し元の frmBase から nextForm で開く。メニューだけから開く
''' 3 画面（LMS020F020・LMS080F020・LMS080F030）は呼出し元なしで開く。入力項目に値を入れて、
''' 画面と同じ道筋（項目を離れた Validated、一覧の行、F7 保存・F5 削除、印刷ボタン）で動かし、
''' データベースの行・印刷依頼・メッセージを確かめる。
''' テストの行は、シードに無いキー（プロセスIDを含む）でテストの中だけで作って消す。
''' </summary>
<Collection("XSY")>
Public Class LmsTests
    Implements IDisposable

    ''' <summary>
    ''' Process ID used to build the test keys below; it also appears in names such as "試験" &amp;
    ''' ITEM and in the free-item title.
    ''' </summary>
    Private Shared ReadOnly PID As Integer = Process.GetCurrentProcess().Id
    '管理物（3 桁）とそのコピー管理物、貸出目的（2 桁）、所在場所（2 桁：目的別所在場所の入力桁数）
    Private Shared ReadOnly ITEM As String = "W" & (PID Mod 100).ToString("00")
    Private Shared ReadOnly ITEM_COPY As String = "V" & (PID Mod 100).ToString("00")
    Private Shared ReadOnly AIM As String = "W" & (PID Mod 10).ToString
    Private Shared ReadOnly LCT As String = "W" & (PID Mod 10).ToString

    ''' <summary>
    ''' Screens opened by the helpers, in opening order, so that Dispose can close them in reverse.
    ''' </summary>
    Private ReadOnly opened As New List(Of Form)

    ''' <summary>
    ''' Runs once for the class: the configuration, then the message data, then the environment
    ''' data, which is read through an open database connection.
    ''' </summary>
    Shared Sub New()
        clsSysMst.ctlConfigData = New clsConfig().getConfig
        ' The Call New form creates the object and invokes setData in one statement.
        Call New clsMsg().setData()
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            clsSysMst.ctlEnvData = New clsEnv().getEnv(db)
        End Using
    End Sub

    ''' <summary>
    ''' Each test starts with a logged-in user and no rows under the test keys.
    ''' </summary>
    Public Sub New()
        clsSysMst.setLoginUser("ADMIN", "管理者", New String("1"c, 20), Now, Now)
        cleanRows()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Reverse order closes each child before its owner.
        For i As Integer = opened.Count - 1 To 0 Step -1
            If Not opened(i).IsDisposed Then opened(i).Close()
        Next
        ' Lets close handling run before the test rows are removed.
        Application.DoEvents()
        cleanRows()
    End Sub

#Region "データの補助"
    Private Shared Sub cleanRows()
        ' Every table in this list is keyed by MNGITEM_CD; the rows of both the item and its copy
        ' are removed from each.
        For Each tbl As String In New String() {"LTM_MNGITEMMNGSTATUS", "LTM_MNGITEMKEEPLCT", "LTM_LENDCMB", "LTM_DIV1", "LTM_DIV2",
                                                "LTM_MNGITEM_DEFINITION", "LTM_DIV1_GRP", "LTM_DIV2_GRP", "LTM_LENDAIM_KEEPLCT", "LTM_MNGITEM"}
            exec("DELETE FROM " & tbl & " WHERE MNGITEM_CD IN (@P0, @P1)", ITEM, ITEM_COPY)
        Next
        ' Purpose-location links are removed by either key, before the purpose and location rows
        ' they refer to.
        exec("DELETE FROM LTM_LENDAIM_LCT WHERE LENDAIM_CD=@P0 OR LCT_CD=@P1", AIM, LCT)
        exec("DELETE FROM LTM_LENDAIM WHERE LENDAIM_CD=@P0", AIM)
        exec("DELETE FROM LTM_MNGITEMLCT WHERE LCT_CD=@P0", LCT)
        ' The item code doubles as the group code in the item-group test.
        exec("DELETE FROM LTM_MNGITEM_GRP WHERE MNGITEM_GRP_CD=@P0", ITEM)
        ' Removes the work rows that LMS110F010 writes when it prints, identified by this host and
        ' the test item's name.
        exec("DELETE FROM LTW_MNGITEM_DEFINITION_WORK WHERE HOST_NM=@P0 AND MNGITEM_NM=@P1", clsConst.CST_HOST_NM, "試験" & ITEM)
    End Sub

    ''' <summary>テストの管理物（区分１・コンボ１の見出し付き、コピー管理物は copyOf の写し）</summary>
    Private Shared Sub insItem(ByVal cd As String, ByVal copyOf As String)
        ' @P0 to @P2 take cd, its name and copyOf, in that order. Division 1 and combo 1 titles
        ' are filled in, every flag is '0', the color is 255, 255, 255, and the display order is
        ' 1.
        exec("INSERT INTO LTM_MNGITEM (MNGITEM_CD, MNGITEM_NM, MNGITEM_RNM, MNGITEM_COPY_CD, DIV1TITLE, DIV1TITLE_RNM, DIV1TEXT_FLG, " &
             "DIV2TEXT_FLG, DATE1NEED_FLG, DATE2NEED_FLG, BYOREKINONEED_FLG, DOCTORDSP_FLG, MNGITEMCMB1TITLE, MNGITEMCMB1TITLE_RNM, " &
             "COLOR_CD_R, COLOR_CD_G, COLOR_CD_B, DSPORDER) " &
             "VALUES (@P0, @P1, 'テ', @P2, '区分', '区', '0', '0', '0', '0', '0', '0', 'コンボ', 'コ', 255, 255, 255, 1)", cd, "試験" & cd, copyOf)
    End Sub
#End Region

#Region "画面の補助"
    ''' <summary>子画面の戻りを受ける呼出し元（LMS010F010 の役）。</summary>
    Private Class OwnerForm
        Inherits frmBase
    End Class

    ''' <summary>LMS010F010 と同じく呼出し元から nextForm で開く。</summary>
    Private Function openChild(Of T As Form)(ByVal frm As T) As T
        ' A new bare frmBase owner is created and shown on each call, and both forms are tracked.
        ' nextForm must accept the child, or the test fails here.
        Dim owner As New OwnerForm
        opened.Add(owner)
        owner.Show()
        Application.DoEvents()
        opened.Add(frm)
        Assert.True(owner.nextForm(frm))
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>メニューと同じ手順（setParam 8引数 → Show、呼出し元なし）で開く。</summary>
    Private Function openFromMenu(Of T As frmBase)(ByVal frm As T, ByVal fncName As String) As T
        opened.Add(frm)
        ' Uses the same eight arguments as the menu, with a close callback that does nothing and
        ' fncName as the function name.
        frm.setParam(Nothing, New Action(Of Integer, Integer)(Sub(r, c)
                                                                  End Sub), 0, 0, "マスタ保守", fncName, 10, "マスタ保守")
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Private Shared Function ctl(Of T As Control)(ByVal frm As Form, ByVal name As String) As T
        ' Searches all nested controls; Single() makes a missing or duplicated name fail the test.
        Return CType(frm.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>入力項目に入り（GotFocus）、値を入れて離れる（Validated）。</summary>
    Private Shared Sub enter(ByVal frm As Form, ByVal name As String, ByVal value As String)
        Dim c As Control = ctl(Of Control)(frm, name)
        c.Select()
        ' OnGotFocus and OnValidated are Protected, so they are invoked through reflection. This
        ' runs the screen's enter and leave handlers in the order a user would trigger them,
        ' without relying on real focus changes; entering an existing code, for example, loads
        ' that row.
        GetType(Control).GetMethod("OnGotFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
        c.Text = value
        GetType(Control).GetMethod("OnValidated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    Private Shared Sub setText(ByVal frm As Form, ByVal name As String, ByVal value As String)
        ' Sets Text only, so no enter or leave handler runs; this suits fields that are read at
        ' save time.
        ctl(Of Control)(frm, name).Text = value
    End Sub

    ''' <summary>入力エラー一覧（XCM020F010）の「項目:エラー内容」を読み、一覧を閉じる。</summary>
    Private Shared Function takeErrorList(ByVal frm As Form) As String()
        ' Lets the error list opened by the save appear before it is looked up among the screen's
        ' owned forms.
        Application.DoEvents()
        Dim errFrm As Form = frm.OwnedForms.Single(Function(f) f.Name = "XCM020F010")
        ' Cell 1 holds the item and cell 2 the error, joined with ":".
        Dim lst As String() = ctl(Of DataGridView)(errFrm, "dgv002XCM020F010").Rows.Cast(Of DataGridViewRow)().
            Select(Function(r) CStr(r.Cells(1).Value) & ":" & CStr(r.Cells(2).Value)).ToArray()
        ' Closing the list lets a later call find a single error list again.
        errFrm.Close()
        Application.DoEvents()
        Return lst
    End Function

    Private Shared Function printFiles() As HashSet(Of String)
        ' Creating the folder first keeps GetFiles from failing when the folder does not exist
        ' yet; an existing folder is left as it is.
        Directory.CreateDirectory(clsSysMst.ctlConfigData.PrintDir)
        Return New HashSet(Of String)(Directory.GetFiles(clsSysMst.ctlConfigData.PrintDir))
    End Function

    ''' <summary>印刷ボタンを押し、Access の代役が記録した印刷依頼のレポート名を返す。</summary>
    Private Shared Function print(ByVal frm As Form, ByVal button As String) As String()
        Dim before As HashSet(Of String) = printFiles()
        ctl(Of Button)(frm, button).PerformClick()
        Application.DoEvents()
        ' Files present after the click but not before are the new print requests. From each
        ' "REPORT_NM=" line the 10-character prefix is dropped, so "REPORT_NM=LMS020R010" yields
        ' "LMS020R010".
        Return printFiles().Except(before).
            SelectMany(Function(f) File.ReadAllLines(f)).
            Where(Function(l) l.StartsWith("REPORT_NM=")).Select(Function(l) l.Substring(10)).ToArray()
    End Function
#End Region

#Region "マスタ保守（LMS010F010）"
    ''' <summary>
    ''' 起動状況を登録して開き、この端末で 2 つ目は開かない。14 のボタンはそれぞれの画面を子画面として開き、
    ''' 閉じると起動状況を消す。
    ''' </summary>
    <Fact>
    Public Sub LauncherStartsOnceAndOpensEachMasterScreen()
        Dim frm As LMS.LMS010F010 = openFromMenu(New LMS.LMS010F010, "マスタ保守")
        ' Status row for this host. Exactly one must exist while the launcher is open.
        Dim statusSql As String = "SELECT FNC_CD FROM XTI_STARTSTATUS WHERE HOST_NM=@P0 AND FNC_CD='LMS010F010'"
        Assert.Single(rows(statusSql, clsConst.CST_HOST_NM))

        Using w As New MsgBoxWatcher()
            ' A second launcher on the same host is expected to be disposed after a message
            ' containing "既に起動している".
            Dim second As LMS.LMS010F010 = openFromMenu(New LMS.LMS010F010, "マスタ保守")
            Application.DoEvents()
            Assert.True(second.IsDisposed)
            Assert.True(w.Saw("既に起動している"))
        End Using
        ' The refused start does not remove the first launcher's row.
        Assert.Single(rows(statusSql, clsConst.CST_HOST_NM))

        ' Maps each button prefix to the type name of the screen it opens. The full control name
        ' is the prefix plus "LMS010F010", e.g. "btn003LMS010F010" opens LMS020F010.
        Dim buttons As New Dictionary(Of String, String) From {
            {"btn016", "XMS020F010"}, {"btn017", "XMS030F010"}, {"btn003", "LMS020F010"}, {"btn009", "LMS080F010"},
            {"btn004", "LMS030F010"}, {"btn005", "LMS040F010"}, {"btn022", "LMS120F010"}, {"btn021", "LMS110F010"},
            {"btn006", "LMS050F010"}, {"btn007", "LMS060F010"}, {"btn023", "LMS130F010"}, {"btn011", "LMS100F010"},
            {"btn008", "LMS070F010"}, {"btn019", "XMS040F010"}}
        For Each b As KeyValuePair(Of String, String) In buttons
            ctl(Of Button)(frm, b.Key & "LMS010F010").PerformClick()
            Application.DoEvents()
            ' Children closed in earlier rounds may still be listed in OwnedForms, so only the
            ' live one is taken.
            Dim child As Form = frm.OwnedForms.Single(Function(f) Not f.IsDisposed)
            Assert.Equal(b.Value, child.GetType().Name)
            child.Close()
            Application.DoEvents()
            ' b.Value serves as the assertion message, naming the screen whose return left the
            ' launcher disabled.
            Assert.True(frm.Enabled, b.Value)
        Next

        frm.Close()
        Application.DoEvents()
        ' Closing the launcher removes its status row.
        Assert.Empty(rows(statusSql, clsConst.CST_HOST_NM))
    End Sub
#End Region

#Region "管理物（LMS020F010）"
    ''' <summary>
    ''' 管理物の追加（色・医師表示）、コード入力での読込みと変更（医師表示はそのまま）、一覧の印刷、
    ''' 2 回の確認の後の削除（管理物の各テーブルの行も消える）。
    ''' </summary>
    <Fact>
    Public Sub ItemAddChangePrintAndDoubleConfirmedDelete()
        Dim frm As LMS.LMS020F010 = openChild(New LMS.LMS020F010)

        ' enter runs the code field's leave handler before the other fields are set, as when a new
        ' code is typed.
        enter(frm, "txt004LMS020F010", ITEM)
        setText(frm, "txt006LMS020F010", "試験" & ITEM)
        setText(frm, "txt008LMS020F010", "テ")
        setText(frm, "txt011LMS020F010", "区分")
        setText(frm, "txt013LMS020F010", "区")
        setText(frm, "cmb102LMS020F010", "0")
        ctl(Of CheckBox)(frm, "chk112LMS020F010").Checked = True
        '色コードのダイアログで選んだ色
        ctl(Of Label)(frm, "lbl094LMS020F010").BackColor = Color.FromArgb(255, 0, 0)
        ' The color label's BackColor was set directly in place of the color dialog, and the save
        ' stores it as 255, 0, 0.
        frm.F7KeyProc()
        ' rows joins each row's columns with "|". The expected row has 0 from the division 1 text
        ' combo, -1 for the checked doctor display, and then R, G, B.
        Assert.Equal({ITEM & "|試験" & ITEM & "|区分|0|-1|255|0|0"},
                     rows("SELECT MNGITEM_CD, MNGITEM_NM, DIV1TITLE, DIV1TEXT_FLG, DOCTORDSP_FLG, COLOR_CD_R, COLOR_CD_G, COLOR_CD_B FROM LTM_MNGITEM WHERE MNGITEM_CD=@P0", ITEM))

        'コードを入力すると一覧の行を表示する。変更して保存しても医師表示は「使用しない」のまま
        enter(frm, "txt004LMS020F010", ITEM)
        ' Entering the existing code reloads the saved values into the fields, including the
        ' checkbox.
        Assert.Equal("試験" & ITEM, ctl(Of Control)(frm, "txt006LMS020F010").Text)
        Assert.True(ctl(Of CheckBox)(frm, "chk112LMS020F010").Checked)
        setText(frm, "txt006LMS020F010", "変更" & ITEM)
        frm.F7KeyProc()
        ' DOCTORDSP_FLG keeps -1 after the name is changed and saved again.
        Assert.Equal({"変更" & ITEM & "|-1"}, rows("SELECT MNGITEM_NM, DOCTORDSP_FLG FROM LTM_MNGITEM WHERE MNGITEM_CD=@P0", ITEM))

        ' The print button on this screen carries the LMS000F010 name.
        Assert.Equal({"LMS020R010"}, print(frm, "btn005LMS000F010"))

        '管理物の各テーブルの行
        exec("INSERT INTO LTM_MNGITEMMNGSTATUS (MNGITEM_CD, MNGSTATUS_CD, MNGSTATUS_NM) VALUES (@P0, '01', '保管')", ITEM)
        ' Rows in the item's related tables are added directly so that the delete can be shown to
        ' remove them too.
        exec("INSERT INTO LTM_MNGITEMKEEPLCT (MNGITEM_CD, KEEPLCT_CD, KEEPLCT_NM) VALUES (@P0, '01', '書庫')", ITEM)
        exec("INSERT INTO LTM_DIV1 (MNGITEM_CD, DIV1_CD, DIV1_NM) VALUES (@P0, '01', '内科')", ITEM)
        exec("INSERT INTO LTM_LENDCMB (MNGITEM_CD, DIV_CD, CMB_CD, CMBCNT_NM) VALUES (@P0, '1', '01', '通常')", ITEM)
        exec("INSERT INTO LTM_MNGITEM_DEFINITION (MNGITEM_CD, PRE_CD, UNIT_CD, DATATYPE_CD) VALUES (@P0, '2', '0', '0')", ITEM)

        enter(frm, "txt004LMS020F010", ITEM)
        ' Two Yes answers: one for the delete confirmation and one for the warning about related
        ' information.
        Using w As New MsgBoxWatcher(DialogResult.Yes, DialogResult.Yes)
            frm.F5KeyProc()
            Assert.True(w.Saw("削除しますか"))
            Assert.True(w.Saw("関連する情報も併せて削除します"))
        End Using
        ' UNION ALL over every table: an empty result means that each related row is gone.
        Assert.Empty(rows("SELECT MNGITEM_CD FROM LTM_MNGITEM WHERE MNGITEM_CD=@P0 UNION ALL SELECT MNGITEM_CD FROM LTM_MNGITEMMNGSTATUS WHERE MNGITEM_CD=@P0 " &
                          "UNION ALL SELECT MNGITEM_CD FROM LTM_MNGITEMKEEPLCT WHERE MNGITEM_CD=@P0 UNION ALL SELECT MNGITEM_CD FROM LTM_DIV1 WHERE MNGITEM_CD=@P0 " &
                          "UNION ALL SELECT MNGITEM_CD FROM LTM_LENDCMB WHERE MNGITEM_CD=@P0 UNION ALL SELECT MNGITEM_CD FROM LTM_MNGITEM_DEFINITION WHERE MNGITEM_CD=@P0", ITEM))
    End Sub
#End Region

#Region "管理状況（LMS030F010）・保管場所（LMS040F010）"
    ''' <summary>管理物ごとの管理状況の追加（色・固定コード）、変更、一覧の印刷、削除。</summary>
    <Fact>
    Public Sub StatusAddChangePrintAndDelete()
        ' The item must exist before the screen opens so that it can be chosen in cmb002.
        insItem(ITEM, Nothing)
        Dim frm As LMS.LMS030F010 = openChild(New LMS.LMS030F010)

        enter(frm, "cmb002LMS030F010", ITEM)
        enter(frm, "txt005LMS030F010", "01")
        setText(frm, "txt007LMS030F010", "貸出中")
        setText(frm, "txt009LMS030F010", "貸")
        ' num011 is the display order and txt016 is fixed code 1; both appear as "2" in the
        ' expected row.
        setText(frm, "num011LMS030F010", "2")
        setText(frm, "txt016LMS030F010", "2")
        ' The color is set directly and stored as 0, 128, 0.
        ctl(Of Label)(frm, "lbl014LMS030F010").BackColor = Color.FromArgb(0, 128, 0)
        frm.F7KeyProc()
        Assert.Equal({"01|貸出中|貸|0|128|0|2|2"}, rows("SELECT MNGSTATUS_CD, MNGSTATUS_NM, MNGSTATUS_RNM, COLOR_CD_R, COLOR_CD_G, COLOR_CD_B, DSPORDER, FIXED_CD1 FROM LTM_MNGITEMMNGSTATUS WHERE MNGITEM_CD=@P0", ITEM))
        '一覧はこの管理物の行だけ
        Dim dgv As DataGridView = ctl(Of DataGridView)(frm, "dgv021LMS030F010")
        ' The grid lists only ITEM's rows: the distinct values of its item column are just ITEM.
        Assert.Equal({ITEM}, dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("c01021LMS030F010").Value)).Distinct().ToArray())

        enter(frm, "txt005LMS030F010", "01")
        Assert.Equal("貸出中", ctl(Of Control)(frm, "txt007LMS030F010").Text)
        setText(frm, "txt007LMS030F010", "返却済")
        frm.F7KeyProc()
        ' Changing the name keeps fixed code 1 at "2".
        Assert.Equal({"返却済|2"}, rows("SELECT MNGSTATUS_NM, FIXED_CD1 FROM LTM_MNGITEMMNGSTATUS WHERE MNGITEM_CD=@P0", ITEM))

        Assert.Equal({"LMS030R010"}, print(frm, "btn005LMS000F010"))

        enter(frm, "txt005LMS030F010", "01")
        ' A single Yes answers the delete confirmation.
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            frm.F5KeyProc()
            Assert.True(w.Saw("削除しますか"))
        End Using
        Assert.Empty(rows("SELECT MNGSTATUS_CD FROM LTM_MNGITEMMNGSTATUS WHERE MNGITEM_CD=@P0", ITEM))
    End Sub

    ''' <summary>管理物ごとの保管場所の追加、変更、一覧の印刷、削除。</summary>
    <Fact>
    Public Sub KeepLocationAddChangePrintAndDelete()
        insItem(ITEM, Nothing)
        Dim frm As LMS.LMS040F010 = openChild(New LMS.LMS040F010)

        enter(frm, "cmb002LMS040F010", ITEM)
        enter(frm, "txt005LMS040F010", "01")
        setText(frm, "txt007LMS040F010", "書庫")
        setText(frm, "txt009LMS040F010", "書")
        setText(frm, "num011LMS040F010", "3")
        ' cmb014 sets fixed code 1, the last value in the expected row.
        setText(frm, "cmb014LMS040F010", "1")
        frm.F7KeyProc()
        Assert.Equal({"01|書庫|書|3|1"}, rows("SELECT KEEPLCT_CD, KEEPLCT_NM, KEEPLCT_RNM, DSPORDER, FIXED_CD1 FROM LTM_MNGITEMKEEPLCT WHERE MNGITEM_CD=@P0", ITEM))

        ' Re-entering the code "01" reloads the saved name.
        enter(frm, "txt005LMS040F010", "01")
        Assert.Equal("書庫", ctl(Of Control)(frm, "txt007LMS040F010").Text)
        setText(frm, "txt007LMS040F010", "地下書庫")
        frm.F7KeyProc()
        Assert.Equal({"地下書庫"}, rows("SELECT KEEPLCT_NM FROM LTM_MNGITEMKEEPLCT WHERE MNGITEM_CD=@P0", ITEM))

        Assert.Equal({"LMS040R010"}, print(frm, "btn005LMS000F010"))

        enter(frm, "txt005LMS040F010", "01")
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            frm.F5KeyProc()
        End Using
        Assert.Empty(rows("SELECT KEEPLCT_CD FROM LTM_MNGITEMKEEPLCT WHERE MNGITEM_CD=@P0", ITEM))
    End Sub
#End Region

#Region "貸出目的（LMS050F010）・所在場所（LMS060F010）"
    ''' <summary>貸出目的の追加（貸出日数）、変更、一覧の印刷、削除（目的別所在場所の行も消える）。</summary>
    <Fact>
    Public Sub LendAimAddChangePrintAndDeleteWithItsLocations()
        Dim frm As LMS.LMS050F010 = openChild(New LMS.LMS050F010)

        ' The purpose code has no parent combo, so it is the first field entered.
        enter(frm, "txt002LMS050F010", AIM)
        setText(frm, "txt004LMS050F010", "試験目的")
        setText(frm, "txt006LMS050F010", "試験")
        ' num008 is the lending days (14) and num010 the display order (5).
        setText(frm, "num008LMS050F010", "14")
        setText(frm, "num010LMS050F010", "5")
        frm.F7KeyProc()
        Assert.Equal({AIM & "|試験目的|試験|14|5"}, rows("SELECT LENDAIM_CD, LENDAIM_NM, LENDAIM_RNM, LENDDAYS, DSPORDER FROM LTM_LENDAIM WHERE LENDAIM_CD=@P0", AIM))

        enter(frm, "txt002LMS050F010", AIM)
        ' Re-entering the code reloads 14 days before the change to 7.
        Assert.Equal("14", ctl(Of Control)(frm, "num008LMS050F010").Text)
        setText(frm, "num008LMS050F010", "7")
        frm.F7KeyProc()
        Assert.Equal({"試験目的|7"}, rows("SELECT LENDAIM_NM, LENDDAYS FROM LTM_LENDAIM WHERE LENDAIM_CD=@P0", AIM))

        Assert.Equal({"LMS050R010"}, print(frm, "btn005LMS000F010"))

        ' A purpose-location link is added so that the delete must remove it too.
        exec("INSERT INTO LTM_LENDAIM_LCT (LENDAIM_CD, LCT_CD, DSPORDER) VALUES (@P0, @P1, 1)", AIM, LCT)
        enter(frm, "txt002LMS050F010", AIM)
        ' Two Yes answers, the second for the related-information warning.
        Using w As New MsgBoxWatcher(DialogResult.Yes, DialogResult.Yes)
            frm.F5KeyProc()
            Assert.True(w.Saw("関連する情報も併せて削除します"))
        End Using
        Assert.Empty(rows("SELECT LENDAIM_CD FROM LTM_LENDAIM WHERE LENDAIM_CD=@P0 UNION ALL SELECT LENDAIM_CD FROM LTM_LENDAIM_LCT WHERE LENDAIM_CD=@P0", AIM))
    End Sub

    ''' <summary>所在場所の追加、変更、一覧の印刷、削除（目的別所在場所の行も消える）。</summary>
    <Fact>
    Public Sub LocationAddChangePrintAndDelete()
        Dim frm As LMS.LMS060F010 = openChild(New LMS.LMS060F010)

        ' The location code is the same two-character LCT used in LTM_LENDAIM_LCT.
        enter(frm, "txt002LMS060F010", LCT)
        setText(frm, "txt004LMS060F010", "外来")
        setText(frm, "txt006LMS060F010", "外")
        setText(frm, "num008LMS060F010", "4")
        frm.F7KeyProc()
        Assert.Equal({LCT & "|外来|外|4"}, rows("SELECT LCT_CD, LCT_NM, LCT_RNM, DSPORDER FROM LTM_MNGITEMLCT WHERE LCT_CD=@P0", LCT))

        enter(frm, "txt002LMS060F010", LCT)
        setText(frm, "txt004LMS060F010", "病棟")
        frm.F7KeyProc()
        Assert.Equal({"病棟"}, rows("SELECT LCT_NM FROM LTM_MNGITEMLCT WHERE LCT_CD=@P0", LCT))

        Assert.Equal({"LMS060R010"}, print(frm, "btn005LMS000F010"))

        ' A link row with this location is added; deleting the location is expected to remove it
        ' as well.
        exec("INSERT INTO LTM_LENDAIM_LCT (LENDAIM_CD, LCT_CD, DSPORDER) VALUES (@P0, @P1, 1)", AIM, LCT)
        enter(frm, "txt002LMS060F010", LCT)
        Using w As New MsgBoxWatcher(DialogResult.Yes, DialogResult.Yes)
            frm.F5KeyProc()
        End Using
        Assert.Empty(rows("SELECT LCT_CD FROM LTM_MNGITEMLCT WHERE LCT_CD=@P0 UNION ALL SELECT LCT_CD FROM LTM_LENDAIM_LCT WHERE LCT_CD=@P0", LCT))
    End Sub
#End Region

#Region "貸出コンボ（LMS070F010）・区分コンボ（LMS080F010）・貸出自由項目（LMS100F010）"
    ''' <summary>管理物のコンボ１の内容の追加、変更、一覧の印刷、削除。</summary>
    <Fact>
    Public Sub ComboContentAddChangePrintAndDelete()
        insItem(ITEM, Nothing)
        Dim frm As LMS.LMS070F010 = openChild(New LMS.LMS070F010)

        enter(frm, "cmb003LMS070F010", ITEM)
        ' The division chosen in cmb007 ("1") is stored as DIV_CD.
        enter(frm, "cmb007LMS070F010", "1")
        enter(frm, "txt010LMS070F010", "01")
        setText(frm, "txt012LMS070F010", "通常")
        setText(frm, "txt014LMS070F010", "通")
        setText(frm, "num016LMS070F010", "1")
        frm.F7KeyProc()
        ' The expected columns are division, combo code, name, short name and display order.
        Assert.Equal({"1|01|通常|通|1"}, rows("SELECT DIV_CD, CMB_CD, CMBCNT_NM, CMBCNT_RNM, DSPORDER FROM LTM_LENDCMB WHERE MNGITEM_CD=@P0", ITEM))

        enter(frm, "txt010LMS070F010", "01")
        Assert.Equal("通常", ctl(Of Control)(frm, "txt012LMS070F010").Text)
        setText(frm, "txt012LMS070F010", "至急")
        frm.F7KeyProc()
        Assert.Equal({"至急"}, rows("SELECT CMBCNT_NM FROM LTM_LENDCMB WHERE MNGITEM_CD=@P0", ITEM))

        Assert.Equal({"LMS070R010"}, print(frm, "btn005LMS000F010"))

        enter(frm, "txt010LMS070F010", "01")
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            frm.F5KeyProc()
        End Using
        Assert.Empty(rows("SELECT CMB_CD FROM LTM_LENDCMB WHERE MNGITEM_CD=@P0", ITEM))
    End Sub

    ''' <summary>管理物の区分１の値の追加、変更、一覧の印刷、削除。</summary>
    <Fact>
    Public Sub DivisionValueAddChangePrintAndDelete()
        insItem(ITEM, Nothing)
        Dim frm As LMS.LMS080F010 = openChild(New LMS.LMS080F010)

        enter(frm, "cmb002LMS080F010", ITEM)
        ' cmb019 selects division 1 ("1") before the value code is entered.
        enter(frm, "cmb019LMS080F010", "1")
        enter(frm, "txt005LMS080F010", "01")
        setText(frm, "txt007LMS080F010", "内科")
        setText(frm, "txt009LMS080F010", "内")
        setText(frm, "num011LMS080F010", "1")
        frm.F7KeyProc()
        Assert.Equal({"01|内科|内|1"}, rows("SELECT DIV1_CD, DIV1_NM, DIV1_RNM, DSPORDER FROM LTM_DIV1 WHERE MNGITEM_CD=@P0", ITEM))

        enter(frm, "txt005LMS080F010", "01")
        Assert.Equal("内科", ctl(Of Control)(frm, "txt007LMS080F010").Text)
        setText(frm, "txt007LMS080F010", "外科")
        frm.F7KeyProc()
        Assert.Equal({"外科"}, rows("SELECT DIV1_NM FROM LTM_DIV1 WHERE MNGITEM_CD=@P0", ITEM))

        Assert.Equal({"LMS080R010"}, print(frm, "btn005LMS000F010"))

        enter(frm, "txt005LMS080F010", "01")
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            frm.F5KeyProc()
        End Using
        Assert.Empty(rows("SELECT DIV1_CD FROM LTM_DIV1 WHERE MNGITEM_CD=@P0", ITEM))
    End Sub

    ''' <summary>
    ''' 貸出自由項目の見出しを保存し（1 行の表を更新する）、一覧を印刷する。見出しと略称は揃えて入力する。
    ''' 表の 1 行は共有なので、元の値に戻す。
    ''' </summary>
    <Fact>
    Public Sub FreeItemTitlesSavedAndPrinted()
        ' LTM_LENDFREEITEM holds a single shared row, so its values are read first and compared at
        ' the end.
        Dim colsSql As String = "SELECT LENDCMB1TITLE_NM, LENDCMB1TITLE_RNM, LENDTEXT1TITLE_NM, LENDTEXT1TITLE_RNM FROM LTM_LENDFREEITEM"
        Dim original As String() = rows(colsSql)
        Dim frm As LMS.LMS100F010 = openChild(New LMS.LMS100F010)
        ' The screen's own loaded titles are kept for the restore in Finally.
        Dim cmbNm As String = ctl(Of Control)(frm, "txt003LMS100F010").Text
        Dim cmbRnm As String = ctl(Of Control)(frm, "txt005LMS100F010").Text
        Try
            setText(frm, "txt003LMS100F010", "試験" & PID.ToString)
            ' A name without a short name makes the save fail with an error list, and the row
            ' stays unchanged.
            setText(frm, "txt005LMS100F010", "")
            frm.F7KeyProc()
            ' Contains is used so that other errors in the list do not fail the test.
            Assert.Contains(takeErrorList(frm), Function(e) e.Contains("略称が入力されていない"))
            Assert.Equal(original, rows(colsSql))

            setText(frm, "txt005LMS100F010", "試")
            ' The watcher answers the completion message shown after a successful save.
            Using w As New MsgBoxWatcher()
                frm.F7KeyProc()
                Assert.True(w.Saw("処理が完了しました"))
            End Using
            Assert.Equal({"試験" & PID.ToString & "|試"}, rows("SELECT LENDCMB1TITLE_NM, LENDCMB1TITLE_RNM FROM LTM_LENDFREEITEM"))

            Assert.Equal({"LMS100R010"}, print(frm, "btn005LMS000F010"))
        Finally
            ' Restores the titles even when an assertion above fails; the watcher absorbs the
            ' completion message.
            setText(frm, "txt003LMS100F010", cmbNm)
            setText(frm, "txt005LMS100F010", cmbRnm)
            Using w As New MsgBoxWatcher()
                frm.F7KeyProc()
            End Using
        End Try
        ' After the restore, the shared row must match what was there before the test.
        Assert.Equal(original, rows(colsSql))
    End Sub
#End Region

#Region "明細一括作成（LMS110F010）"
    ''' <summary>管理物の明細の初期値の追加、変更（複写停止）、一覧の印刷（作業表に名称を書く）、削除。</summary>
    <Fact>
    Public Sub DefinitionAddChangePrintAndDelete()
        ' An item with doctor display -1 and one status row with fixed codes, so that the status
        ' combo cmb134 has "01" to offer.
        exec("INSERT INTO LTM_MNGITEM (MNGITEM_CD, MNGITEM_NM, MNGITEM_RNM, DIV1TEXT_FLG, DIV2TEXT_FLG, DATE1NEED_FLG, DATE2NEED_FLG, BYOREKINONEED_FLG, DOCTORDSP_FLG, DSPORDER) " &
             "VALUES (@P0, @P1, 'テ', '0', '0', '0', '0', '0', '-1', 1)", ITEM, "試験" & ITEM)
        exec("INSERT INTO LTM_MNGITEMMNGSTATUS (MNGITEM_CD, MNGSTATUS_CD, MNGSTATUS_NM, MNGSTATUS_RNM, DSPORDER, FIXED_CD1, FIXED_CD2) VALUES (@P0, '01', '保管', '保', 1, '1', '1')", ITEM)
        Dim frm As LMS.LMS110F010 = openChild(New LMS.LMS110F010)

        enter(frm, "cmb002LMS110F010", ITEM)
        enter(frm, "cmb134LMS110F010", "01")
        frm.F7KeyProc()
        ' The first save stores the default copy-stop flag 0.
        Assert.Equal({ITEM & "|01|0"}, rows("SELECT MNGITEM_CD, MNGSTATUS_CD, COPYSTOP_FLG FROM LTM_MNGITEM_DEFINITION WHERE MNGITEM_CD=@P0", ITEM))

        enter(frm, "cmb002LMS110F010", ITEM)
        enter(frm, "cmb134LMS110F010", "01")
        ' Checking copy stop stores -1 on the next save of the same item and status.
        ctl(Of CheckBox)(frm, "chk014LMS110F010").Checked = True
        frm.F7KeyProc()
        Assert.Equal({ITEM & "|01|-1"}, rows("SELECT MNGITEM_CD, MNGSTATUS_CD, COPYSTOP_FLG FROM LTM_MNGITEM_DEFINITION WHERE MNGITEM_CD=@P0", ITEM))

        Assert.Equal({"LMS110R010"}, print(frm, "btn005LMS000F010"))
        ' Printing writes a work row for this host with the report ID and the status's short name,
        ' "保".
        Assert.Equal({"LMS110R010|保"}, rows("SELECT PRT_ID, MNGSTATUS_NM FROM LTW_MNGITEM_DEFINITION_WORK WHERE HOST_NM=@P0 AND MNGITEM_NM=@P1", clsConst.CST_HOST_NM, "試験" & ITEM))

        enter(frm, "cmb002LMS110F010", ITEM)
        ' One Yes answers the delete confirmation for the chosen item.
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            frm.F5KeyProc()
            Assert.True(w.Saw("削除しますか"))
        End Using
        Assert.Empty(rows("SELECT MNGITEM_CD FROM LTM_MNGITEM_DEFINITION WHERE MNGITEM_CD=@P0", ITEM))
    End Sub

    ''' <summary>
    ''' OpenFunction と同じく呼出し元なしで開き、一覧の先頭でない管理物を保存すると、管理物のコードも名称も空になる
    ''' （先頭の管理物の名称にならない）。選び直すとその名称を表示する。
    ''' </summary>
    <Fact>
    Public Sub DefinitionSavedClearsItemCodeAndName()
        ' Another item is inserted alongside ITEM so that ITEM is not the only entry in the item
        ' list.
        insItem(ITEM_COPY, Nothing)
        exec("INSERT INTO LTM_MNGITEM (MNGITEM_CD, MNGITEM_NM, MNGITEM_RNM, DIV1TEXT_FLG, DIV2TEXT_FLG, DATE1NEED_FLG, DATE2NEED_FLG, BYOREKINONEED_FLG, DOCTORDSP_FLG, DSPORDER) " &
             "VALUES (@P0, @P1, 'テ', '0', '0', '0', '0', '0', '-1', 1)", ITEM, "試験" & ITEM)
        exec("INSERT INTO LTM_MNGITEMMNGSTATUS (MNGITEM_CD, MNGSTATUS_CD, MNGSTATUS_NM, MNGSTATUS_RNM, DSPORDER, FIXED_CD1, FIXED_CD2) VALUES (@P0, '01', '保管', '保', 1, '1', '1')", ITEM)
        ' Opened like OpenFunction: from the menu, with no owner.
        Dim frm As LMS.LMS110F010 = openFromMenu(New LMS.LMS110F010, "明細一括作成")

        enter(frm, "cmb002LMS110F010", ITEM)
        enter(frm, "cmb134LMS110F010", "01")
        frm.F7KeyProc()
        ' Both values are read right after the save, before anything else is entered.
        Dim cleared As String() = {ctl(Of Control)(frm, "cmb002LMS110F010").Text, ctl(Of Label)(frm, "lbl003LMS110F010").Text}
        ' Choosing ITEM again must show its name in lbl003.
        enter(frm, "cmb002LMS110F010", ITEM)
        Dim chosen As String = ctl(Of Label)(frm, "lbl003LMS110F010").Text
        '呼出し元なしの画面は閉じるときにエラーを表示する（呼出し元の backForm を呼ぶ）ので、応答して閉じてから確かめる
        Using New MsgBoxWatcher()
            frm.Close()
            Application.DoEvents()
        End Using

        ' The definition row is saved even though the code and name fields are cleared afterwards.
        Assert.Equal({ITEM & "|01"}, rows("SELECT MNGITEM_CD, MNGSTATUS_CD FROM LTM_MNGITEM_DEFINITION WHERE MNGITEM_CD=@P0", ITEM))
        Assert.Equal({"", ""}, cleared)
        Assert.Equal("試験" & ITEM, chosen)
    End Sub
#End Region

#Region "目的別保管場所（LMS120F010）・目的別所在場所（LMS130F010）"
    ''' <summary>管理物・貸出目的ごとの保管場所の追加、変更、一覧の印刷、削除（一覧は .resx の SELECT）。</summary>
    <Fact>
    Public Sub PurposeKeepLocationAddChangePrintAndDelete()
        insItem(ITEM, Nothing)
        exec("INSERT INTO LTM_LENDAIM (LENDAIM_CD, LENDAIM_NM, LENDAIM_RNM, DSPORDER) VALUES (@P0, '試験目的', '試', 1)", AIM)
        exec("INSERT INTO LTM_MNGITEMKEEPLCT (MNGITEM_CD, KEEPLCT_CD, KEEPLCT_NM, KEEPLCT_RNM) VALUES (@P0, '01', '書庫', '書')", ITEM)
        exec("INSERT INTO LTM_MNGITEMKEEPLCT (MNGITEM_CD, KEEPLCT_CD, KEEPLCT_NM, KEEPLCT_RNM) VALUES (@P0, '02', '倉庫', '倉')", ITEM)
        Dim frm As LMS.LMS120F010 = openChild(New LMS.LMS120F010)

        enter(frm, "cmb003LMS120F010", ITEM)
        enter(frm, "cmb006LMS120F010", AIM)
        ' The keep-location combo is set through SelectedValue, using the stored code "01",
        ' instead of typed text.
        ctl(Of ComboBox)(frm, "cmb009LMS120F010").SelectedValue = "01"
        frm.F7KeyProc()
        Assert.Equal({ITEM & "|" & AIM & "|01"}, rows("SELECT MNGITEM_CD, LENDAIM_CD, KEEPLCT_CD FROM LTM_LENDAIM_KEEPLCT WHERE MNGITEM_CD=@P0", ITEM))
        ' The list grid on this screen carries the XMS000F020 name.
        Dim dgv As DataGridView = ctl(Of DataGridView)(frm, "dgv001XMS000F020")
        Assert.Contains(dgv.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("KEEPLCT_NM").Value) = "書庫" AndAlso CStr(r.Cells("LENDAIM_NM").Value) = "試験目的")

        ' Choosing "02" with the same item and purpose replaces the stored location; no second row
        ' is added.
        ctl(Of ComboBox)(frm, "cmb009LMS120F010").SelectedValue = "02"
        frm.F7KeyProc()
        Assert.Equal({"02"}, rows("SELECT KEEPLCT_CD FROM LTM_LENDAIM_KEEPLCT WHERE MNGITEM_CD=@P0", ITEM))

        ' The print button on this screen carries the XMS000F010 name.
        Assert.Equal({"LMS120R010"}, print(frm, "btn005XMS000F010"))

        ' The delete runs on the current item and purpose without re-entering them.
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            frm.F5KeyProc()
        End Using
        Assert.Empty(rows("SELECT KEEPLCT_CD FROM LTM_LENDAIM_KEEPLCT WHERE MNGITEM_CD=@P0", ITEM))
    End Sub

    ''' <summary>貸出目的ごとの所在場所の追加、変更（表示順）、一覧の印刷、削除（一覧は .resx の SELECT）。</summary>
    <Fact>
    Public Sub PurposeLocationAddChangePrintAndDelete()
        exec("INSERT INTO LTM_LENDAIM (LENDAIM_CD, LENDAIM_NM, LENDAIM_RNM, DSPORDER) VALUES (@P0, '試験目的', '試', 1)", AIM)
        exec("INSERT INTO LTM_MNGITEMLCT (LCT_CD, LCT_NM, LCT_RNM, DSPORDER) VALUES (@P0, '外来', '外', 1)", LCT)
        Dim frm As LMS.LMS130F010 = openChild(New LMS.LMS130F010)

        ' Purpose and location are chosen through SelectedValue, using the codes inserted above.
        ctl(Of ComboBox)(frm, "cmb002LMS130F010").SelectedValue = AIM
        ctl(Of ComboBox)(frm, "cmb005LMS130F010").SelectedValue = LCT
        setText(frm, "num008LMS130F010", "3")
        frm.F7KeyProc()
        Assert.Equal({AIM & "|" & LCT & "|3"}, rows("SELECT LENDAIM_CD, LCT_CD, DSPORDER FROM LTM_LENDAIM_LCT WHERE LENDAIM_CD=@P0", AIM))
        Dim dgv As DataGridView = ctl(Of DataGridView)(frm, "dgv001XMS000F020")
        Assert.Contains(dgv.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("LCT_NM").Value) = "外来" AndAlso CStr(r.Cells("LENDAIM_RNM").Value) = "試")

        ' Saving the same pair again with order 8 replaces the 3 in its single row.
        setText(frm, "num008LMS130F010", "8")
        frm.F7KeyProc()
        Assert.Equal({"8"}, rows("SELECT DSPORDER FROM LTM_LENDAIM_LCT WHERE LENDAIM_CD=@P0", AIM))

        Assert.Equal({"LMS130R010"}, print(frm, "btn005XMS000F010"))

        Using w As New MsgBoxWatcher(DialogResult.Yes)
            frm.F5KeyProc()
        End Using
        Assert.Empty(rows("SELECT LCT_CD FROM LTM_LENDAIM_LCT WHERE LENDAIM_CD=@P0", AIM))
    End Sub
#End Region

#Region "メニューだけから開く画面（LMS020F020・LMS080F020・LMS080F030）"
    ''' <summary>管理物グループ：メニューから開き、追加・変更・一覧の印刷・削除、閉じてもエラーにならない。</summary>
    <Fact>
    Public Sub ItemGroupFromMenuAddChangePrintAndDelete()
        Dim frm As LMS.LMS020F020 = openFromMenu(New LMS.LMS020F020, "管理物グループ")

        ' enter on the code runs its leave handler; name, short name and order are set afterwards.
        enter(frm, "txt002LMS020F020", ITEM)
        setText(frm, "txt004LMS020F020", "試験グループ")
        setText(frm, "txt006LMS020F020", "試")
        setText(frm, "num008LMS020F020", "2")
        frm.F7KeyProc()
        Assert.Equal({ITEM & "|試験グループ|試|2"}, rows("SELECT MNGITEM_GRP_CD, MNGITEM_GRP_NM, MNGITEM_GRP_RNM, DSPORDER FROM LTM_MNGITEM_GRP WHERE MNGITEM_GRP_CD=@P0", ITEM))

        ' The code is still on the screen, so saving again updates the same group.
        setText(frm, "txt004LMS020F020", "変更グループ")
        frm.F7KeyProc()
        Assert.Equal({"変更グループ"}, rows("SELECT MNGITEM_GRP_NM FROM LTM_MNGITEM_GRP WHERE MNGITEM_GRP_CD=@P0", ITEM))

        Assert.Equal({"LMS020R020"}, print(frm, "btn005XMS000F010"))

        ' Delete and close both run under the watcher; no message shown may contain "エラー" when
        ' this owner-less screen closes.
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            frm.F5KeyProc()
            frm.Close()
            Application.DoEvents()
            Assert.False(w.Saw("エラー"))
        End Using
        Assert.Empty(rows("SELECT MNGITEM_GRP_CD FROM LTM_MNGITEM_GRP WHERE MNGITEM_GRP_CD=@P0", ITEM))
        Assert.True(frm.IsDisposed)
    End Sub

    ''' <summary>
    ''' 区分１グループ：メニューから開き、管理物のグループの追加・変更・削除がコピー管理物にも写る。一覧を印刷する。
    ''' </summary>
    <Fact>
    Public Sub Div1GroupFromMenuPropagatesToCopyItems()
        insItem(ITEM, Nothing)
        ' ITEM_COPY names ITEM as the item it copies.
        insItem(ITEM_COPY, ITEM)
        Dim frm As LMS.LMS080F020 = openFromMenu(New LMS.LMS080F020, "区分１グループ")

        enter(frm, "cmb003LMS080F020", ITEM)
        enter(frm, "txt006LMS080F020", "G1")
        setText(frm, "txt008LMS080F020", "試験グループ")
        setText(frm, "txt010LMS080F020", "試")
        setText(frm, "num012LMS080F020", "4")
        frm.F7KeyProc()
        ' ORDER BY MNGITEM_CD puts the "V" copy before the "W" item in the expected arrays.
        Dim sql As String = "SELECT MNGITEM_CD, DIV1_GRP_CD, DIV1_GRP_NM, DSPORDER FROM LTM_DIV1_GRP WHERE MNGITEM_CD IN (@P0, @P1) ORDER BY MNGITEM_CD"
        ' A group saved for ITEM also appears under ITEM_COPY with the same code, name and order.
        Assert.Equal({ITEM_COPY & "|G1|試験グループ|4", ITEM & "|G1|試験グループ|4"}, rows(sql, ITEM, ITEM_COPY))

        setText(frm, "txt008LMS080F020", "変更グループ")
        frm.F7KeyProc()
        Assert.Equal({ITEM_COPY & "|G1|変更グループ|4", ITEM & "|G1|変更グループ|4"}, rows(sql, ITEM, ITEM_COPY))

        Assert.Equal({"LMS080R020"}, print(frm, "btn005XMS000F010"))

        Using w As New MsgBoxWatcher(DialogResult.Yes)
            frm.F5KeyProc()
        End Using
        ' Deleting the group removes it from both items.
        Assert.Empty(rows(sql, ITEM, ITEM_COPY))
    End Sub

    ''' <summary>区分２グループ：メニューから開き、追加・変更・削除がコピー管理物にも写る。一覧を印刷する。</summary>
    <Fact>
    Public Sub Div2GroupFromMenuPropagatesToCopyItems()
        insItem(ITEM, Nothing)
        insItem(ITEM_COPY, ITEM)
        Dim frm As LMS.LMS080F030 = openFromMenu(New LMS.LMS080F030, "区分２グループ")

        enter(frm, "cmb003LMS080F030", ITEM)
        enter(frm, "txt006LMS080F030", "G2")
        setText(frm, "txt008LMS080F030", "試験グループ")
        setText(frm, "txt010LMS080F030", "試")
        frm.F7KeyProc()
        Dim sql As String = "SELECT MNGITEM_CD, DIV2_GRP_CD, DIV2_GRP_NM FROM LTM_DIV2_GRP WHERE MNGITEM_CD IN (@P0, @P1) ORDER BY MNGITEM_CD"
        ' Division 2 groups are copied the same way, without a display order column.
        Assert.Equal({ITEM_COPY & "|G2|試験グループ", ITEM & "|G2|試験グループ"}, rows(sql, ITEM, ITEM_COPY))

        setText(frm, "txt008LMS080F030", "変更グループ")
        frm.F7KeyProc()
        Assert.Equal({ITEM_COPY & "|G2|変更グループ", ITEM & "|G2|変更グループ"}, rows(sql, ITEM, ITEM_COPY))

        Assert.Equal({"LMS080R030"}, print(frm, "btn005XMS000F010"))

        Using w As New MsgBoxWatcher(DialogResult.Yes)
            frm.F5KeyProc()
        End Using
        Assert.Empty(rows(sql, ITEM, ITEM_COPY))
    End Sub
#End Region

#Region "規則"
    ''' <summary>
    ''' 固定コード１の重複：他の管理物が固定コード１を "1" にしていれば E0034 で保存しない（管理物）。
    ''' 同じ管理物の別の保管場所が "1" なら E0034（保管場所）。
    ''' </summary>
    <Fact>
    Public Sub DuplicateFixedCodeIsRefused()
        ' Another item already holds fixed code 1 = "1".
        insItem(ITEM_COPY, Nothing)
        exec("UPDATE LTM_MNGITEM SET FIXED_CD1='1' WHERE MNGITEM_CD=@P0", ITEM_COPY)
        Dim frm As LMS.LMS020F010 = openChild(New LMS.LMS020F010)
        enter(frm, "txt004LMS020F010", ITEM)
        setText(frm, "txt006LMS020F010", "試験" & ITEM)
        setText(frm, "txt008LMS020F010", "テ")
        ' cmb099 asks for the same fixed code "1" on the new item.
        setText(frm, "cmb099LMS020F010", "1")
        frm.F7KeyProc()
        Assert.Contains(takeErrorList(frm), Function(e) e.Contains("この固定コードは複数登録されています"))
        ' Because of the refusal, ITEM was never inserted.
        Assert.Empty(rows("SELECT MNGITEM_CD FROM LTM_MNGITEM WHERE MNGITEM_CD=@P0", ITEM))

        insItem(ITEM, Nothing)
        ' Keep location "01" of ITEM already has fixed code 1 = "1".
        exec("INSERT INTO LTM_MNGITEMKEEPLCT (MNGITEM_CD, KEEPLCT_CD, KEEPLCT_NM, KEEPLCT_RNM, FIXED_CD1) VALUES (@P0, '01', '書庫', '書', '1')", ITEM)
        Dim keep As LMS.LMS040F010 = openChild(New LMS.LMS040F010)
        enter(keep, "cmb002LMS040F010", ITEM)
        enter(keep, "txt005LMS040F010", "02")
        setText(keep, "txt007LMS040F010", "倉庫")
        setText(keep, "txt009LMS040F010", "倉")
        ' Location "02" asks for "1" as well.
        setText(keep, "cmb014LMS040F010", "1")
        keep.F7KeyProc()
        Assert.Contains(takeErrorList(keep), Function(e) e.Contains("この固定コードは複数登録されています"))
        ' Only "01" remains in the table.
        Assert.Equal({"01"}, rows("SELECT KEEPLCT_CD FROM LTM_MNGITEMKEEPLCT WHERE MNGITEM_CD=@P0", ITEM))
    End Sub

    ''' <summary>
    ''' 使用中の設定の保護：一度登録した区分１の見出しは空にできない（E0003）。コピー管理物は区分グループを
    ''' 保存・削除できない（ボタンと入力が使えない）。
    ''' </summary>
    <Fact>
    Public Sub InUseSettingsAreProtected()
        insItem(ITEM, Nothing)
        insItem(ITEM_COPY, ITEM)
        Dim frm As LMS.LMS020F010 = openChild(New LMS.LMS020F010)
        enter(frm, "txt004LMS020F010", ITEM)
        Assert.Equal("区分", ctl(Of Control)(frm, "txt011LMS020F010").Text)
        ' Clears the division 1 title and short name of an item that already has them.
        setText(frm, "txt011LMS020F010", "")
        setText(frm, "txt013LMS020F010", "")
        frm.F7KeyProc()
        Assert.Contains(takeErrorList(frm), Function(e) e.Contains("一度登録を行ったため、未入力の設定はできません"))
        ' The title in the table is unchanged.
        Assert.Equal({"区分"}, rows("SELECT DIV1TITLE FROM LTM_MNGITEM WHERE MNGITEM_CD=@P0", ITEM))

        Dim grp As LMS.LMS080F020 = openFromMenu(New LMS.LMS080F020, "区分１グループ")
        ' Choosing the copy item disables save, delete and the group-code field.
        enter(grp, "cmb003LMS080F020", ITEM_COPY)
        Assert.False(ctl(Of Button)(grp, "btn006XMS000F010").Enabled)
        Assert.False(ctl(Of Button)(grp, "btn007XMS000F010").Enabled)
        Assert.False(ctl(Of Control)(grp, "txt006LMS080F020").Enabled)
        ' Choosing the original item enables save again.
        enter(grp, "cmb003LMS080F020", ITEM)
        Assert.True(ctl(Of Button)(grp, "btn006XMS000F010").Enabled)
    End Sub
#End Region

End Class

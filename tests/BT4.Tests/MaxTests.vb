Imports System.IO
Imports ClosedXML.Excel

''' <summary>
''' 007_MAX：補助（MAX010F010）と、そこから開くデータチェック・修正の 9 画面。
''' 画面はメニューと同じく setParam → Show で開き、ボタン（PerformClick）で操作する。
''' テストの行は患者番号 57100000nn、診療科・病棟・区分 MXT、職員 MXT1/MXT2、診療圏 MXT1/MXT2、
''' 日付は 2097 年（貸出は 1950 年より前）で作り、終わりに消す。他の行に掛からない条件で動かす。
''' 矛盾データ削除の実行（F7）は DB 全体の矛盾データを消すので、確かめるのはこのテストの患者番号の行と
''' その CSV の行だけにする（件数の表示は他の行も数える）。
''' </summary>
<Collection("XSY")>
Public Class MaxTests
    Implements IDisposable

    ''' <summary>
    ''' Patient-number prefix for every row this class writes. Each test appends a two-digit suffix,
    ''' and cleanup deletes by LIKE on this prefix, so any suffix is removed as long as it starts
    ''' with these digits.
    ''' </summary>
    Private Const PT As String = "57100000"        '患者番号の頭
    ''' <summary>
    ''' Host name used to fake a start-status row from another terminal in the renumbering test.
    ''' Cleanup deletes every XTI_STARTSTATUS row for this host.
    ''' </summary>
    Private Const OTHER_HOST As String = "MXTHOST"  '他の端末
    ''' <summary>
    ''' Every form opened through show is added here so Dispose can close it, including a form whose
    ''' Show was refused.
    ''' </summary>
    Private ReadOnly opened As New List(Of Form)
    ''' <summary>
    ''' Holds only the cost-item codes that Max060 inserted because they were absent. Pre-existing
    ''' master rows are never added, so Dispose leaves them in place.
    ''' </summary>
    Private costItems As New List(Of String)         'このテストで足した医療費項目

    ''' <summary>
    ''' Runs once before the first instance. It loads the configuration, messages and environment
    ''' data into clsSysMst shared fields, which count, values, printFiles and the screens read
    ''' later.
    ''' </summary>
    Shared Sub New()
        clsSysMst.ctlConfigData = New clsConfig().getConfig
        Call New clsMsg().setData()
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            clsSysMst.ctlEnvData = New clsEnv().getEnv(db)
        End Using
    End Sub

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets a logged-in ADMIN user and a
    ''' fresh set of MXT master rows. cleanup runs first so rows left by an earlier run that never
    ''' reached Dispose are removed before the same keys are inserted again.
    ''' </summary>
    Public Sub New()
        clsSysMst.setLoginUser("ADMIN", "管理者", New String("1"c, 20), Now, Now)
        cleanup()
        execAll(
            "INSERT INTO MTM_DEPT (DEPT_CD, DEPT_NM, DEPT_RNM) VALUES ('MXT', N'試験外科', N'試外')",
            "INSERT INTO MTM_WARD (WARD_CD, WARD_NM, WARD_RNM, DSPORDER) VALUES ('MXT', N'試験病棟', N'試棟', 1)",
            "INSERT INTO MTM_DISEASE_DIV (DISEASE_DIV_CD, DISEASE_DIV_NM, FIXED_CD) VALUES ('MXT', N'試験主病名', '1')",
            "INSERT INTO MTM_OUT_HSP_OUTCOME (OUT_HSP_OUTCOME_CD, OUT_HSP_OUTCOME_RNM, FIXED_CD) VALUES ('MXT', N'試軽快', '1')",
            "INSERT INTO MTM_OUT_HSP_OUTCOME (OUT_HSP_OUTCOME_CD, OUT_HSP_OUTCOME_RNM, FIXED_CD) VALUES ('MXD', N'試死亡', '3')",
            "INSERT INTO MTM_DEATH_LCT (DEATH_LCT_CD, FIXED_CD) VALUES ('MXT', '1')",
            "INSERT INTO MTM_AREA (AREA_CD, AREA_NM) VALUES ('MXT1', N'試験北地区')",
            "INSERT INTO MTM_AREA (AREA_CD, AREA_NM) VALUES ('MXT2', N'試験南地区')",
            "INSERT INTO XTM_STAFF (STAFF_CD, STAFF_NM, STAFFDIV_CD, DSPORDER) VALUES ('MXT1', N'試験医師一', '001', 99)",
            "INSERT INTO XTM_STAFF (STAFF_CD, STAFF_NM, STAFFDIV_CD, DSPORDER) VALUES ('MXT2', N'試験医師二', '001', 99)")
    End Sub

    ''' <summary>
    ''' Forms are closed newest first. DoEvents lets their close handling finish before cleanup
    ''' deletes the rows they were showing. Cost-item masters go last, and only the codes recorded
    ''' in costItems.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For i As Integer = opened.Count - 1 To 0 Step -1
            ' The IsDisposed check skips forms a test already closed itself, such as the menu's
            ' child screens.
            If Not opened(i).IsDisposed Then opened(i).Close()
        Next
        Application.DoEvents()
        cleanup()
        ' Only codes this test inserted are deleted; codes 01 and 02 that existed before the test
        ' stay.
        For Each cd As String In costItems
            exec("DELETE FROM MTM_MED_COST_ITM WHERE MED_COST_CD = '" & cd & "'")
        Next
    End Sub

#Region "補助"
    ''' <summary>
    ''' Shared by the constructor and Dispose. It deletes patient rows by prefix in every listed
    ''' table, then the start-status row of the fake host and each master row with an MXT code, so
    ''' it touches no rows outside the test's own codes.
    ''' </summary>
    Private Shared Sub cleanup()
        For Each tbl As String In {"MTI_LEND", "MTI_LENDITM", "MTI_DISEASE", "MTI_OPE", "MTI_DEATH", "MTI_MED_COST",
                                   "MTI_MED_COST_DETAILS", "MTI_CH", "MTI_HSP", "XTI_BASICINFO"}
            ' For example, patients 5710000001 and 5710000090 both match the LIKE pattern, so a
            ' test may use any suffix without adding it here.
            exec("DELETE FROM " & tbl & " WHERE PATIENT_NO LIKE '" & PT & "%'")
        Next
        execAll(
            "DELETE FROM XTI_STARTSTATUS WHERE HOST_NM = '" & OTHER_HOST & "'",
            "DELETE FROM MTM_DEPT WHERE DEPT_CD = 'MXT'",
            "DELETE FROM MTM_WARD WHERE WARD_CD = 'MXT'",
            "DELETE FROM MTM_DISEASE_DIV WHERE DISEASE_DIV_CD = 'MXT'",
            "DELETE FROM MTM_OUT_HSP_OUTCOME WHERE OUT_HSP_OUTCOME_CD IN ('MXT', 'MXD')",
            "DELETE FROM MTM_DEATH_LCT WHERE DEATH_LCT_CD = 'MXT'",
            "DELETE FROM MTM_HSP_CNL WHERE HSP_CNL_CD = 'MXT'",
            "DELETE FROM MTM_OUT_HSP_CNL WHERE OUT_HSP_CNL_CD = 'MXT'",
            "DELETE FROM MTM_AREA WHERE AREA_CD IN ('MXT1', 'MXT2')",
            "DELETE FROM XTM_STAFF WHERE STAFF_CD IN ('MXT1', 'MXT2')")
    End Sub

    ''' <summary>
    ''' Runs the statements one by one in argument order, each through its own exec call. If exec
    ''' throws, the statements after it are not run.
    ''' </summary>
    Private Shared Sub execAll(ParamArray sqls() As String)
        For Each sql As String In sqls
            exec(sql)
        Next
    End Sub

    ''' <summary>入院 1 回と科歴 1 件（退院日 outDt、主治医 MXT1）</summary>
    Private Shared Sub insStay(ByVal no As String, ByVal hspNo As Integer, ByVal hspDt As String, ByVal outDt As String, ByVal byoreki As String)
        ' A Nothing byoreki becomes the SQL literal NULL rather than a quoted string. For example,
        ' insStay("01", 1, …, Nothing) stores BYOREKI_NO as NULL, which Max020 counts as a missing
        ' case-record number.
        Dim b As String = If(byoreki Is Nothing, "NULL", "'" & byoreki & "'")
        ' The stay and its chapter share the patient, history number and dates; the chapter number
        ' is always 1. HSP_DAYS is fixed at 10 whatever the dates are. Later tests rely on doctor
        ' and registrant MXT1 (Max100) and area MXT1 (Max070).
        execAll(
            "INSERT INTO MTI_HSP (PATIENT_NO, HSP_HISTORY_NO, BYOREKI_NO, DEPT_CD, WARD_CD, DOCTOR_CD, HSP_DT, OUT_HSP_DT, HSP_DAYS, TAKE_AMBULANCE_CHK, OUT_HSP_OUTCOME_CD) " &
            "VALUES ('" & PT & no & "', " & hspNo & ", " & b & ", 'MXT', 'MXT', 'MXT1', '" & hspDt & "', '" & outDt & "', 10, '0', 'MXT')",
            "INSERT INTO MTI_CH (PATIENT_NO, HSP_HISTORY_NO, CH_NO, BYOREKI_NO, DEPT_CD, WARD_CD, DOCTOR_CD, REG_PERSON_CD, HSP_FLG, OUT_HSP_FLG, MAIN_DPM_FLG, START_DT, END_DT, HSP_DAYS, END_OUTCOME_CD, AREA_CD) " &
            "VALUES ('" & PT & no & "', " & hspNo & ", 1, " & b & ", 'MXT', 'MXT', 'MXT1', 'MXT1', -1, -1, -1, '" & hspDt & "', '" & outDt & "', 10, 'MXT', 'MXT1')")
    End Sub

    ''' <summary>
    ''' The birth date is fixed, and the name is written as an N-prefixed literal so full-width text
    ''' is stored as Unicode.
    ''' </summary>
    Private Shared Sub insPatient(ByVal no As String, ByVal name As String)
        exec("INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_NM, BIRTH_DT) VALUES ('" & PT & no & "', N'" & name & "', '1960-01-01')")
    End Sub

    ''' <summary>
    ''' Row type for count. Every query passed to count names its single result column CNT, the same
    ''' as this field.
    ''' </summary>
    Public Class datCnt
        Public CNT As Integer = 0
    End Class

    ''' <summary>
    ''' Returns CNT from the first result row. A query that returns no rows makes lst(0) throw
    ''' instead of returning 0.
    ''' </summary>
    Private Shared Function count(ByVal sql As String) As Integer
        Dim lst As New ArrayList
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQL(sql)
            db.execQuery(GetType(datCnt), lst)
        End Using
        Return CType(lst(0), datCnt).CNT
    End Function

    ''' <summary>1 列目の値（昇順）</summary>
    Private Shared Function values(ByVal sql As String) As String()
        Dim dt As New DataTable
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQLDa(sql)
            db.execQueryDa(dt)
        End Using
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) Convert.ToString(r(0))).OrderBy(Function(s) s).ToArray()
    End Function

    ''' <summary>
    ''' Reads the patient numbers that the print step wrote to a work table for this machine's host
    ''' name. The print tests use it to check that only the intended patient was selected.
    ''' </summary>
    Private Shared Function hostRows(ByVal table As String) As String()
        Return values("SELECT PATIENT_NO FROM " & table & " WHERE HOST_NM = '" & clsConst.CST_HOST_NM & "'")
    End Function

    ''' <summary>
    ''' Creating the directory first keeps GetFiles from throwing on a fresh machine. The set holds
    ''' full paths, so it can be compared with a later snapshot.
    ''' </summary>
    Private Shared Function printFiles() As HashSet(Of String)
        Directory.CreateDirectory(clsSysMst.ctlConfigData.PrintDir)
        Return New HashSet(Of String)(Directory.GetFiles(clsSysMst.ctlConfigData.PrintDir))
    End Function

    ''' <summary>before の後にできた印刷依頼の「REPORT_NM MODE」</summary>
    Private Shared Function newRequests(ByVal before As HashSet(Of String)) As String()
        ' Takes the .txt files that are not in the earlier snapshot, in path order. Each is
        ' reduced to the text after the first '=' on its REPORT_NM= and MODE= lines, joined by a
        ' space in file order, for example "MAX020R010 PREVIEW".
        Return printFiles().Except(before).Where(Function(f) f.EndsWith(".txt")).OrderBy(Function(f) f).Select(
            Function(f) String.Join(" ", File.ReadAllLines(f).Where(Function(l) l.StartsWith("REPORT_NM=") OrElse l.StartsWith("MODE=")).Select(Function(l) l.Substring(l.IndexOf("="c) + 1)))).ToArray()
    End Function

    ''' <summary>メニューと同じ手順（setParam 8引数 → Show）で画面を開く。</summary>
    Private Function show(Of T As frmBase)(ByVal frm As T) As T
        ' The form is registered before Show, so Dispose closes it even if showing fails partway
        ' or the form refuses to start.
        opened.Add(frm)
        frm.setParam(Nothing, New Action(Of Integer, Integer)(Sub(r, c)
                                                                  End Sub), 0, 0, "補助", frm.Name, 7, "補助")
        ' DoEvents after Show lets the form's load-time handlers run before the test reads or sets
        ' its controls.
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Private Shared Function txt(ByVal frm As Form, ByVal name As String) As String
        ' Find searches nested containers, and the first match is used. An unknown name throws an
        ' index error rather than returning Nothing.
        Return frm.Controls.Find(name, True)(0).Text
    End Function

    ''' <summary>ボタンを押し、出たメッセージに answers で答える。表示されたメッセージを返す。</summary>
    Private Shared Function click(ByVal frm As Form, ByVal name As String, ParamArray answers() As DialogResult) As List(Of String)
        ' The watcher is created before the click, so dialogs raised during the click are answered
        ' by the given DialogResults. Its recorded texts are read after DoEvents has let the
        ' click's work finish.
        Using w As New MsgBoxWatcher(answers)
            ctl(Of Button)(frm, name).PerformClick()
            Application.DoEvents()
            Return w.Texts
        End Using
    End Function

    ''' <summary>入力エラー一覧（XCM020F010）の「項目：エラー内容」を返し、一覧を閉じる。</summary>
    Private Shared Function takeErrList() As String()
        ' Single throws unless exactly one error-list form is open. That is why the list is closed
        ' before returning, so the next call does not see two.
        Dim errFrm As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.GetType().Name = "XCM020F010")
        Dim items As String() = ctl(Of DataGridView)(errFrm, "dgv002XCM020F010").Rows.Cast(Of DataGridViewRow) _
            .Select(Function(r) CStr(r.Cells(1).Value) & "：" & CStr(r.Cells(2).Value)).ToArray()
        errFrm.Close()
        Application.DoEvents()
        Return items
    End Function

    ''' <summary>
    ''' Only ever ticks boxes and never clears them. A box that must be off has to be unchecked
    ''' explicitly, as the Max020 test does.
    ''' </summary>
    Private Shared Sub check(ByVal frm As Form, ParamArray names() As String)
        For Each name As String In names
            ctl(Of CheckBox)(frm, name).Checked = True
        Next
    End Sub
#End Region

    <Fact>
    Public Sub Max010_StartsExclusively_AndEachOfItsNineButtonsOpensItsScreen()
        ' Starts the menu and checks that a second start on the same host is refused. It then
        ' checks that each of the nine buttons opens its own screen as an owned child and that the
        ' menu stays disabled while that child is open.
        Dim menu As MAX.MAX010F010 = show(New MAX.MAX010F010)
        Assert.True(menu.Visible)

        ' 同じ端末での二重起動は断られる
        Using w As New MsgBoxWatcher()
            ' The refused second form is still added to opened, which is why Dispose checks
            ' IsDisposed before calling Close.
            Dim second As MAX.MAX010F010 = show(New MAX.MAX010F010)
            Assert.True(w.Saw("この端末で既に起動しているため、起動できません。"))
            Assert.False(second.Visible)
        End Using

        ' Maps each menu button name to the screen type it must open.
        Dim expected As New Dictionary(Of String, Type) From {
            {"btn001MAX010F010", GetType(MAX.MAX020F010)}, {"btn002MAX010F010", GetType(MAX.MAX030F010)},
            {"btn003MAX010F010", GetType(MAX.MAX040F010)}, {"btn004MAX010F010", GetType(MAX.MAX050F010)},
            {"btn005MAX010F010", GetType(MAX.MAX060F010)}, {"btn006MAX010F010", GetType(MAX.MAX070F010)},
            {"btn007MAX010F010", GetType(MAX.MAX080F010)}, {"btn008MAX010F010", GetType(MAX.MAX090F010)},
            {"btn009MAX010F010", GetType(MAX.MAX100F010)}}
        For Each kv As KeyValuePair(Of String, Type) In expected
            ctl(Of Button)(menu, kv.Key).PerformClick()
            Application.DoEvents()
            ' Single by Owner works because the previous child was closed in the prior loop pass,
            ' so exactly one owned form is open.
            Dim child As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Owner Is menu)
            Assert.IsType(kv.Value, child)
            Assert.False(menu.Enabled)
            child.Close()
            Application.DoEvents()
            Assert.True(menu.Enabled)
        Next
    End Sub

    <Fact>
    Public Sub Max020_CountsMissingEntriesPerItemAndTab_AndPrintsEachItemsList()
        ' Patient 01 has no case-record number and one main disease. Patient 02 has a number, a
        ' death outcome and a death row without a date. Neither stay sets the planned/emergency
        ' column, so both count as missing it, and only 02 lacks a single main disease.
        insPatient("01", "試験　一郎")
        insPatient("02", "試験　二郎")
        insStay("01", 1, "2097-01-05", "2097-01-15", Nothing)          '病歴番号なし
        insStay("02", 1, "2097-01-06", "2097-01-16", "9702")
        execAll(
            "INSERT INTO MTI_DISEASE (PATIENT_NO, HSP_HISTORY_NO, CH_NO, DISEASE_SERIAL_NO, DISEASE_DIV, DISEASE, ICD10_CD) VALUES ('" & PT & "01', 1, 1, 1, 'MXT', N'虫垂炎', 'K35')",
            "UPDATE MTI_CH SET END_OUTCOME_CD = 'MXD' WHERE PATIENT_NO = '" & PT & "02'",
            "INSERT INTO MTI_DEATH (PATIENT_NO, DEATH_LCT_CD) VALUES ('" & PT & "02', 'MXT')")   '死亡日なし
        Dim frm As MAX.MAX020F010 = show(New MAX.MAX020F010)
        check(frm, "chk025MAX000F020")
        ctl(Of BT_Date)(frm, "dte026MAX000F020").DateValue = New Date(2097, 1, 1)
        ctl(Of BT_Date)(frm, "dte028MAX000F020").DateValue = New Date(2097, 1, 31)
        check(frm, "chk010MAX020F010", "chk037MAX020F010", "chk056MAX020F010")
        ' Unchecked explicitly because the screen may restore the last run's ticks and check never
        ' clears them. The assertion on lbl014 then expects an empty count.
        ctl(Of CheckBox)(frm, "chk013MAX020F010").Checked = False    '前回値で付いていても外す

        Assert.Contains(click(frm, "btn035MAX000F020"), Function(t) t.StartsWith("検索処理が終了しました。"))
        Assert.Equal("2", txt(frm, "lbl009MAX020F010"))        '入退院歴数
        Assert.Equal("1", txt(frm, "lbl011MAX020F010"))        '病歴番号なし
        Assert.Equal("2", txt(frm, "lbl038MAX020F010"))        '予定・緊急なし
        Assert.Equal("1", txt(frm, "lbl057MAX020F010"))        '主病名が 1 件でない
        Assert.Equal("", txt(frm, "lbl014MAX020F010"))         'チェックしていない項目

        ' The snapshot is taken just before the print, so newRequests returns only the request
        ' that this button made.
        Dim before As HashSet(Of String) = printFiles()
        click(frm, "btn012MAX020F010")
        Assert.Equal({"MAX020R010 PREVIEW"}, newRequests(before))
        ' Only patient 01 lacks a case-record number, so it is the only row written to the work
        ' table for this host.
        Assert.Equal({PT & "01"}, hostRows("MTW_CHK_HSP_OBJECT"))

        ' 病名タブ：大分類なし
        check(frm, "chk135MAX020F010", "chk152MAX020F010")
        click(frm, "btn195MAX020F010")
        Assert.Equal("1", txt(frm, "lbl136MAX020F010"))
        Assert.Equal("1", txt(frm, "lbl153MAX020F010"))
        before = printFiles()
        click(frm, "btn154MAX020F010")
        Assert.Equal({"MAX020R020 PREVIEW"}, newRequests(before))
        Assert.Equal({PT & "01"}, hostRows("MTW_CHK_OBJECT"))

        ' 死亡タブ：死亡日なし
        ctl(Of TabControl)(frm, "tab133MAX020F010").SelectedIndex = 4
        Application.DoEvents()
        check(frm, "chk326MAX020F010", "chk336MAX020F010")
        ' A watcher with no answers is created so any message box shown during the F8 search is
        ' recorded rather than left open.
        Using w As New MsgBoxWatcher()
            frm.F8KeyProc()                                 '表示中のタブの実行（F8）
            Application.DoEvents()
        End Using
        Assert.Equal("1", txt(frm, "lbl327MAX020F010"))
        Assert.Equal("1", txt(frm, "lbl337MAX020F010"))
        before = printFiles()
        click(frm, "btn338MAX020F010")
        Assert.Equal({"MAX020R050 PREVIEW"}, newRequests(before))
        ' Patient 02 owns the only death row, and that row has no death date.
        Assert.Equal({PT & "02"}, hostRows("MTW_CHK_DEATH_OBJECT"))
    End Sub

    <Fact>
    Public Sub Max020_NoFrameConditionIsE0014_AndAHalfFilledRangeIsE0016()
        ' Clicking search with no frame condition shows no message box. It opens the input error
        ' list instead, which takeErrList reads and closes.
        Dim frm As MAX.MAX020F010 = show(New MAX.MAX020F010)
        Assert.Empty(click(frm, "btn035MAX000F020"))
        Assert.Contains(takeErrList(), Function(e) e.EndsWith("を選択してください。"))

        ' Now only the start date of the discharge range is filled, so the only error names the
        ' missing end date.
        check(frm, "chk025MAX000F020")
        ctl(Of BT_Date)(frm, "dte026MAX000F020").DateValue = New Date(2097, 1, 1)
        Assert.Empty(click(frm, "btn035MAX000F020"))
        Assert.Equal({"退院日：退院日(終了)を入力してください。"}, takeErrList())
        ' The disease-tab button stays disabled because no search has succeeded yet.
        Assert.False(ctl(Of Button)(frm, "btn195MAX020F010").Enabled)
    End Sub

    <Fact>
    Public Sub Max030_CountsConsistencyChecks_AndPrintsTheLists()
        ' Stay 2 (Feb 10) starts before stay 1 ends (Feb 15), so each of checks 1.1 and 1.2 finds
        ' one case. Stay 2's chapter is then moved to Feb 9, one day before its admission, for
        ' check 3.3. lbl003 expects both stays in the February frame.
        insPatient("03", "試験　三郎")
        insStay("03", 1, "2097-02-01", "2097-02-15", "9731")
        insStay("03", 2, "2097-02-10", "2097-02-20", "9732")           '前の退院日より前に入院
        exec("UPDATE MTI_CH SET START_DT = '2097-02-09' WHERE PATIENT_NO = '" & PT & "03' AND HSP_HISTORY_NO = 2")   '科歴開始が入院日より前
        Dim frm As MAX.MAX030F010 = show(New MAX.MAX030F010)
        check(frm, "chk025MAX000F020")
        ctl(Of BT_Date)(frm, "dte026MAX000F020").DateValue = New Date(2097, 2, 1)
        ctl(Of BT_Date)(frm, "dte028MAX000F020").DateValue = New Date(2097, 2, 28)
        check(frm, "chk004MAX030F010", "chk007MAX030F010", "chk039MAX030F010")

        Assert.Contains(click(frm, "btn035MAX000F020"), Function(t) t.StartsWith("検索処理が終了しました。"))
        Assert.Equal("2", txt(frm, "lbl003MAX030F010"))
        Assert.Equal("1", txt(frm, "lbl005MAX030F010"))        '1.1 入院日が前の退院日より過去
        Assert.Equal("1", txt(frm, "lbl008MAX030F010"))        '1.2 退院日が次の入院日より未来
        Assert.Equal("1", txt(frm, "lbl040MAX030F010"))        '3.3 開始日が入院日より過去

        Dim before As HashSet(Of String) = printFiles()
        click(frm, "btn006MAX030F010")
        Assert.Equal({"MAX030R010 PREVIEW"}, newRequests(before))
        Assert.Equal({PT & "03"}, hostRows("MTW_CHK_HSP_OBJECT"))
        before = printFiles()
        click(frm, "btn041MAX030F010")
        Assert.Equal({"MAX030R020 PREVIEW"}, newRequests(before))
        Assert.Equal({PT & "03"}, hostRows("MTW_CHK_OBJECT"))
    End Sub

    <Fact>
    Public Sub Max030_TransferListWritesTheStaysOwnEndDate()
        ' 転科元終了日（2097/05/10）と開始日（05/12）が合わない科歴 2 は、科歴 2 自身の終了日で一覧に載る
        insPatient("13", "試験　十三郎")
        ' Chapter 1 ends on 05/10 with an end-transfer code, and chapter 2 starts on 05/12 with a
        ' start-transfer code. That two-day gap is the one mismatch counted in lbl034. The list
        ' row must carry chapter 2's own end date of 05/30.
        insStay("13", 1, "2097-05-01", "2097-05-30", "9733")
        execAll(
            "INSERT INTO MTM_HSP_CNL (HSP_CNL_CD, FIXED_CD) VALUES ('MXT', '1')",
            "INSERT INTO MTM_OUT_HSP_CNL (OUT_HSP_CNL_CD, FIXED_CD) VALUES ('MXT', '1')",
            "UPDATE MTI_CH SET END_DT = '2097-05-10', END_CNL_CD = 'MXT' WHERE PATIENT_NO = '" & PT & "13'",
            "INSERT INTO MTI_CH (PATIENT_NO, HSP_HISTORY_NO, CH_NO, DEPT_CD, START_DT, END_DT, START_CNL_CD) VALUES ('" & PT & "13', 1, 2, 'MXT', '2097-05-12', '2097-05-30', 'MXT')")
        Dim frm As MAX.MAX030F010 = show(New MAX.MAX030F010)
        check(frm, "chk025MAX000F020")
        ctl(Of BT_Date)(frm, "dte026MAX000F020").DateValue = New Date(2097, 5, 1)
        ctl(Of BT_Date)(frm, "dte028MAX000F020").DateValue = New Date(2097, 5, 31)
        check(frm, "chk033MAX030F010")
        click(frm, "btn035MAX000F020")
        Assert.Equal("1", txt(frm, "lbl034MAX030F010"))

        click(frm, "btn035MAX030F010")
        ' The first 12 characters hold exactly the chapter number, the separator and the date in
        ' the expected form, so any further text in the row is ignored.
        Assert.Equal({"2|2097/05/30"}, rows("SELECT CH_NO, END_DT FROM MTW_CHK_OBJECT WHERE HOST_NM = @P0", clsConst.CST_HOST_NM).Select(Function(r) r.Substring(0, 12)).ToArray())
    End Sub

    <Fact>
    Public Sub Max040_DeletesReturnedLoansBeforeTheDayBeyondTheNewestN()
        ' Serials 1 to 4 are returned loans from 1941 to 1944, and serial 5 is still on loan. With
        ' the cut-off date 1950-01-01 and N = 1, three returned loans are deleted, and serials 4
        ' and 5 remain.
        insPatient("04", "試験　四郎")
        For i As Integer = 1 To 4
            ' {1} sets both the serial and the year digit. For example, i = 3 gives serial 3,
            ' issued 1943-01-01 and returned 1943-01-05.
            exec(String.Format("INSERT INTO MTI_LEND (PATIENT_NO, HSP_HISTORY_NO, CH_NO, LENDITEM_CD, LENDSERIAL_NO, ISSUE_DT, BACK_DT) VALUES ('{0}04', 1, 1, 'MXT', {1}, '194{1}-01-01', '194{1}-01-05')", PT, i))
        Next
        exec("INSERT INTO MTI_LEND (PATIENT_NO, HSP_HISTORY_NO, CH_NO, LENDITEM_CD, LENDSERIAL_NO, ISSUE_DT) VALUES ('" & PT & "04', 1, 1, 'MXT', 5, '1945-01-01')")   '貸出中
        Dim frm As MAX.MAX040F010 = show(New MAX.MAX040F010)
        ctl(Of RadioButton)(frm, "rdo006MAX040F010").Checked = True
        ctl(Of BT_Date)(frm, "dte007MAX040F010").DateValue = New Date(1950, 1, 1)
        ctl(Of NumericUpDown)(frm, "nud010MAX040F010").Text = "1"

        Dim texts As List(Of String) = click(frm, "btn005MAX000F010", DialogResult.Yes)

        Assert.Contains("貸出履歴を削除しますか？", texts)
        Assert.Contains(texts, Function(t) t.Contains("削除件数：3件"))
        Assert.Equal({"4", "5"}, values("SELECT LENDSERIAL_NO FROM MTI_LEND WHERE PATIENT_NO = '" & PT & "04'"))
    End Sub

    <Fact>
    Public Sub Max050_CountsOrphanRowsPerTable_AndNoAtTheConfirmationDeletesNothing()
        ' Orphan counts cover the whole database. The test therefore reads the counts before
        ' inserting and expects each to rise by exactly one.
        Dim frm As MAX.MAX050F010 = show(New MAX.MAX050F010)
        Assert.Contains(click(frm, "btn001MAX050F010"), Function(t) t.StartsWith("確認処理が終了しました。"))
        Dim ch As Integer = CInt(txt(frm, "lbl008MAX050F010"))
        Dim disease As Integer = CInt(txt(frm, "lbl020MAX050F010"))
        Dim lend As Integer = CInt(txt(frm, "lbl045MAX050F010"))

        ' 入退院歴の無い科歴、科歴の無い病名・貸出
        execAll(
            "INSERT INTO MTI_CH (PATIENT_NO, HSP_HISTORY_NO, CH_NO, START_DT) VALUES ('" & PT & "05', 9, 1, '2097-03-01')",
            "INSERT INTO MTI_DISEASE (PATIENT_NO, HSP_HISTORY_NO, CH_NO, DISEASE_SERIAL_NO, DISEASE) VALUES ('" & PT & "05', 8, 1, 1, N'孤立')",
            "INSERT INTO MTI_LEND (PATIENT_NO, HSP_HISTORY_NO, CH_NO, LENDITEM_CD, LENDSERIAL_NO) VALUES ('" & PT & "05', 8, 1, 'MXT', 1)")
        click(frm, "btn001MAX050F010")
        Assert.Equal(ch + 1, CInt(txt(frm, "lbl008MAX050F010")))
        Assert.Equal(disease + 1, CInt(txt(frm, "lbl020MAX050F010")))
        Assert.Equal(lend + 1, CInt(txt(frm, "lbl045MAX050F010")))

        Dim texts As List(Of String) = click(frm, "btn005MAX000F010", DialogResult.No)
        Assert.Equal({"削除しますか？"}, texts)
        ' A single query adds the three counts under the alias CNT. The result 3 shows that
        ' answering No deleted none of the orphans.
        Assert.Equal(3, count("SELECT (SELECT COUNT(*) FROM MTI_CH WHERE PATIENT_NO = '" & PT & "05') + (SELECT COUNT(*) FROM MTI_DISEASE WHERE PATIENT_NO = '" & PT & "05') + (SELECT COUNT(*) FROM MTI_LEND WHERE PATIENT_NO = '" & PT & "05') AS CNT"))
    End Sub

    <Fact>
    Public Sub Max050_F7DeletesOrphansDownTheChain_WritesThemToCsv_AndKeepsWholePatients()
        ' 13：基本情報の無い患者（入退院歴 → 科歴 → 病名が順に親を失う）、14：そろった患者（残る）
        insStay("13", 1, "2097-09-01", "2097-09-10", "9713")
        insPatient("14", "試験　十四郎")
        insStay("14", 1, "2097-09-01", "2097-09-10", "9714")
        For Each no As String In {"13", "14"}
            exec("INSERT INTO MTI_DISEASE (PATIENT_NO, HSP_HISTORY_NO, CH_NO, DISEASE_SERIAL_NO, DISEASE) VALUES ('" & PT & no & "', 1, 1, 1, N'胃炎')")
        Next
        Dim csvDir As String = XSP.clsCSV.getCSVPath
        Directory.CreateDirectory(csvDir)
        ' The CSV directory is snapshot before F7, so made can list the files this deletion wrote.
        Dim before As New HashSet(Of String)(Directory.GetFiles(csvDir))
        Dim frm As MAX.MAX050F010 = show(New MAX.MAX050F010)

        Dim texts As List(Of String)
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            frm.F7KeyProc()
            Application.DoEvents()
            texts = w.Texts
        End Using

        ' made is computed before any assertion, so the Finally block can delete the new files
        ' even when an assertion fails.
        Dim made As String() = Directory.GetFiles(csvDir).Except(before).ToArray()
        Try
            Assert.Equal("削除しますか？", texts(0))
            Assert.Contains(texts, Function(t) t.Contains(csvDir))
            For Each tbl As String In {"MTI_HSP", "MTI_CH", "MTI_DISEASE"}
                Assert.Equal({PT & "14"}, values("SELECT PATIENT_NO FROM " & tbl & " WHERE PATIENT_NO IN ('" & PT & "13', '" & PT & "14')"))
            Next
            For Each kind As String In {"入退院矛盾データ", "科歴矛盾データ抽出", "病名矛盾データ抽出"}
                ' Single requires exactly one new file whose name starts with each kind's prefix.
                Dim csv As String = made.Single(Function(f) Path.GetFileName(f).StartsWith(kind))
                Dim lines As String() = File.ReadAllLines(csv, System.Text.Encoding.GetEncoding("shift_jis"))
                Assert.Contains(lines, Function(l) l.Contains(PT & "13"))
                Assert.DoesNotContain(lines, Function(l) l.Contains(PT & "14"))
            Next
        Finally
            For Each f As String In made
                File.Delete(f)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub Max060_DeletesTheTickedCostDetails_AndRebuildsTheTotals()
        ' Cost items 01 and 02 are inserted only if they are missing, and only inserted codes are
        ' recorded for Dispose to remove. The UPDATE re-flags rows named with the test prefix, so
        ' an item left by an earlier run is also counted in totals.
        For Each cd As String In {"01", "02"}
            If count("SELECT COUNT(*) AS CNT FROM MTM_MED_COST_ITM WHERE MED_COST_CD = '" & cd & "'") = 0 Then
                exec("INSERT INTO MTM_MED_COST_ITM (MED_COST_CD, MED_COST_NM, TOTAL_OBJECT_FLG) VALUES ('" & cd & "', N'試験" & cd & "', -1)")
                costItems.Add(cd)
            End If
        Next
        exec("UPDATE MTM_MED_COST_ITM SET TOTAL_OBJECT_FLG = -1 WHERE MED_COST_CD IN ('01', '02') AND MED_COST_NM LIKE N'試験%'")
        insPatient("06", "試験　六郎")
        insStay("06", 1, "2097-03-01", "2097-03-10", "9761")
        ' Details 97061 (1000/500) and 97062 (2000/0) add up to the chapter totals of 3000/500 and
        ' the stay total of 3500. Deleting 97062 should leave MED_COST01 at 1000 and the stay
        ' total at 1000 + 500 = 1500.
        execAll(
            "INSERT INTO MTI_MED_COST_DETAILS (PATIENT_NO, MED_COST_DATE, SERIAL_NO, DEPT_CD, MNG_NO, MED_COST01, MED_COST02) VALUES ('" & PT & "06', '2097-03-02', 1, 'MXT', 97061, 1000, 500)",
            "INSERT INTO MTI_MED_COST_DETAILS (PATIENT_NO, MED_COST_DATE, SERIAL_NO, DEPT_CD, MNG_NO, MED_COST01, MED_COST02) VALUES ('" & PT & "06', '2097-03-03', 1, 'MXT', 97062, 2000, 0)",
            "INSERT INTO MTI_MED_COST (PATIENT_NO, HSP_HISTORY_NO, CH_NO, MED_COST01, MED_COST02) VALUES ('" & PT & "06', 1, 1, 3000, 500)",
            "UPDATE MTI_HSP SET TOTAL_MED_COST = 3500, MED_COST_COUNT = 2 WHERE PATIENT_NO = '" & PT & "06'")
        Dim frm As MAX.MAX060F010 = show(New MAX.MAX060F010)
        check(frm, "chk015MAX060F010")
        ' Setting both ends of the management-number range to 97062 limits the search to one
        ' detail row, so lbl028 expects 1.
        txtSet(frm, "num016MAX060F010", "97062")
        txtSet(frm, "num018MAX060F010", "97062")
        click(frm, "btn019MAX060F010")
        Assert.Equal("1", txt(frm, "lbl028MAX060F010"))
        ' Selecting every found row first makes the delete button act on that one detail.
        click(frm, "btn021MAX060F010")                       '全選択

        Dim texts As List(Of String) = click(frm, "btn024MAX060F010", DialogResult.Yes)

        Assert.Contains("削除しますか？", texts)
        Assert.Contains(texts, Function(t) t.StartsWith("削除処理が終了しました。"))
        Assert.Equal({"97061"}, values("SELECT MNG_NO FROM MTI_MED_COST_DETAILS WHERE PATIENT_NO = '" & PT & "06'"))
        Assert.Equal({"1000"}, values("SELECT MED_COST01 FROM MTI_MED_COST WHERE PATIENT_NO = '" & PT & "06' AND CH_NO = 1"))
        Assert.Equal({"1500"}, values("SELECT TOTAL_MED_COST FROM MTI_HSP WHERE PATIENT_NO = '" & PT & "06'"))
    End Sub

    Private Shared Sub txtSet(ByVal frm As Form, ByVal name As String, ByVal value As String)
        frm.Controls.Find(name, True)(0).Text = value
    End Sub

    <Fact>
    Public Sub Max070_FindsChaptersByArea_ListsThemInExcel_AndChangesTheArea()
        insPatient("07", "試験　七郎")
        insStay("07", 1, "2097-04-01", "2097-04-10", "9771")
        Dim frm As MAX.MAX070F010 = show(New MAX.MAX070F010)
        ' insStay gives the chapter area MXT1, so this search finds the patient's one chapter.
        txtSet(frm, "cmb005MAX070F010", "MXT1")
        click(frm, "btn016MAX070F010")
        Assert.Equal("1", txt(frm, "lbl019MAX070F010"))

        Dim before As HashSet(Of String) = printFiles()
        click(frm, "btn021MAX070F010")
        ' Single requires exactly one new .xlsx file in the print directory. Cell (2, 1) of its
        ' first sheet is compared with the patient number.
        Dim book As String = printFiles().Except(before).Single(Function(f) f.EndsWith(".xlsx"))
        Using wb As New XLWorkbook(book)
            Assert.Equal(PT & "07", wb.Worksheets.First().Cell(2, 1).GetString())
        End Using

        ' The area is then changed to MXT2, and the stored chapter area is checked afterwards.
        txtSet(frm, "cmb024MAX070F010", "MXT2")
        Dim texts As List(Of String) = click(frm, "btn026MAX070F010", DialogResult.Yes)
        Assert.Contains("更新しますか？", texts)
        Assert.Equal({"MXT2"}, values("SELECT AREA_CD FROM MTI_CH WHERE PATIENT_NO = '" & PT & "07'"))
    End Sub

    <Fact>
    Public Sub Max070_ChangingAgainWhenNoChapterIsLeft_EndsWithoutError()
        insPatient("17", "試験　十七郎")
        insStay("17", 1, "2097-04-01", "2097-04-10", "9777")
        Dim frm As MAX.MAX070F010 = show(New MAX.MAX070F010)
        txtSet(frm, "cmb005MAX070F010", "MXT1")
        click(frm, "btn016MAX070F010")
        txtSet(frm, "cmb024MAX070F010", "MXT2")
        click(frm, "btn026MAX070F010", DialogResult.Yes)
        ' 変更の後は検索の条件に合う科歴が無い。もう一度の変更も終了のメッセージで終わる
        Dim texts As List(Of String) = click(frm, "btn026MAX070F010", DialogResult.Yes)
        Assert.Equal({"更新しますか？", "更新処理が終了しました。"}, texts.Select(Function(t) t.Trim()).ToArray())
        Assert.Equal({"MXT2"}, values("SELECT AREA_CD FROM MTI_CH WHERE PATIENT_NO = '" & PT & "17'"))
    End Sub

    <Fact>
    Public Sub Max080_RenumbersThePatientAcrossItsTables_ButNotWhileInUseElsewhere()
        insPatient("08", "試験　八郎")
        insStay("08", 1, "2097-05-01", "2097-05-10", "9781")
        ' The start-status row for the other host names patient 08, so the first renumbering
        ' attempt is refused and nothing is moved to 09.
        execAll(
            "INSERT INTO MTI_DISEASE (PATIENT_NO, HSP_HISTORY_NO, CH_NO, DISEASE_SERIAL_NO, DISEASE) VALUES ('" & PT & "08', 1, 1, 1, N'肺炎')",
            "INSERT INTO MTI_LEND (PATIENT_NO, HSP_HISTORY_NO, CH_NO, LENDITEM_CD, LENDSERIAL_NO) VALUES ('" & PT & "08', 1, 1, 'MXT', 1)",
            "INSERT INTO XTI_STARTSTATUS (HOST_NM, FNC_CD, PATIENT_NO, USER_CD) VALUES ('" & OTHER_HOST & "', 'MXTFNC', '" & PT & "08', 'ADMIN')")
        Dim frm As MAX.MAX080F010 = show(New MAX.MAX080F010)
        txtSet(frm, "msk002MAX080F010", PT & "08")
        txtSet(frm, "msk006MAX080F010", PT & "09")

        ' 他の端末で使用中：変更しない
        Assert.Contains(click(frm, "btn005MAX000F010", DialogResult.Yes), Function(t) t.Contains("他の端末で使用中の患者番号があるため、患者番号変更できません。"))
        Assert.Equal(0, count("SELECT COUNT(*) AS CNT FROM MTI_HSP WHERE PATIENT_NO = '" & PT & "09'"))

        ' Deleted directly because cleanup runs only at Dispose, and the second attempt needs the
        ' patient to be free.
        exec("DELETE FROM XTI_STARTSTATUS WHERE HOST_NM = '" & OTHER_HOST & "'")
        Assert.Contains(click(frm, "btn005MAX000F010", DialogResult.Yes), Function(t) t.StartsWith("患者番号変更処理が終了しました。"))
        For Each tbl As String In {"XTI_BASICINFO", "MTI_HSP", "MTI_CH", "MTI_DISEASE", "MTI_LEND"}
            ' Selecting DISTINCT over both numbers and getting only 09 shows that no row in the
            ' table still carries 08.
            Assert.Equal({PT & "09"}, values("SELECT DISTINCT PATIENT_NO FROM " & tbl & " WHERE PATIENT_NO IN ('" & PT & "08', '" & PT & "09')"))
        Next
    End Sub

    <Fact>
    Public Sub Max090_MergesTheSourcePatientIntoTheTarget_RenumberingAdmissionsByDate()
        ' The source is admitted on June 10 and the target on June 1. After the merge the target's
        ' stays are renumbered by date, June 1 as 1 and June 10 as 2, and the source's base info
        ' and chapters are gone.
        insPatient("10", "試験　十郎")
        insPatient("11", "試験　十一郎")
        insStay("10", 1, "2097-06-10", "2097-06-20", "9710")            '統合元（後の入院）
        insStay("11", 1, "2097-06-01", "2097-06-05", "9711")            '統合先
        Dim frm As MAX.MAX090F010 = show(New MAX.MAX090F010)
        txtSet(frm, "msk002MAX090F010", PT & "10")
        txtSet(frm, "msk006MAX090F010", PT & "11")

        Dim texts As List(Of String) = click(frm, "btn005MAX000F010", DialogResult.Yes)

        Assert.Contains(texts, Function(t) t.StartsWith("患者番号統合処理が終了しました。"))
        Assert.Equal(0, count("SELECT COUNT(*) AS CNT FROM XTI_BASICINFO WHERE PATIENT_NO = '" & PT & "10'"))
        Assert.Equal({"1"}, values("SELECT HSP_HISTORY_NO FROM MTI_HSP WHERE PATIENT_NO = '" & PT & "11' AND HSP_DT = '2097-06-01'"))
        Assert.Equal({"2"}, values("SELECT HSP_HISTORY_NO FROM MTI_HSP WHERE PATIENT_NO = '" & PT & "11' AND HSP_DT = '2097-06-10'"))
        Assert.Equal({"1", "2"}, values("SELECT HSP_HISTORY_NO FROM MTI_CH WHERE PATIENT_NO = '" & PT & "11'"))
        Assert.Equal(0, count("SELECT COUNT(*) AS CNT FROM MTI_CH WHERE PATIENT_NO = '" & PT & "10'"))
    End Sub

    <Fact>
    Public Sub Max090_KeepsTheInputsAndShowsNoCompletion_WhenTheSourceIsGoneByTheMerge()
        insPatient("90", "試験　九十郎")
        insPatient("91", "試験　九十一郎")
        Dim frm As MAX.MAX090F010 = show(New MAX.MAX090F010)
        txtSet(frm, "msk002MAX090F010", PT & "90")
        txtSet(frm, "msk006MAX090F010", PT & "91")
        ' Answering No at the first confirmation stops the merge after the screen has looked up
        ' both patients.
        click(frm, "btn005MAX000F010", DialogResult.No)                        '氏名が出たところで一度やめる
        ' The source's base info is deleted between the two attempts. The second attempt must end
        ' without a completion message and keep both inputs.
        exec("DELETE FROM XTI_BASICINFO WHERE PATIENT_NO = '" & PT & "90'")    'その間に他の端末で統合元が消える

        Dim texts As List(Of String) = click(frm, "btn005MAX000F010", DialogResult.Yes)

        Assert.DoesNotContain(texts, Function(t) t.StartsWith("患者番号統合処理が終了しました。"))
        Assert.Equal(PT & "90", txt(frm, "msk002MAX090F010"))
        Assert.Equal(PT & "91", txt(frm, "msk006MAX090F010"))
    End Sub

    <Fact>
    Public Sub Max100_ReplacesTheStaffCode_OnlyInAdmissionsWithinTheDates()
        ' The July and August stays both have doctor MXT1. With a July date range and a
        ' replacement of MXT1 by MXT2, only stay 1 changes, in MTI_HSP and in both staff columns
        ' of MTI_CH.
        insPatient("12", "試験　十二郎")
        insStay("12", 1, "2097-07-01", "2097-07-05", "9712")
        insStay("12", 2, "2097-08-01", "2097-08-05", "9713")
        Dim frm As MAX.MAX100F010 = show(New MAX.MAX100F010)
        check(frm, "chk003MAX100F010")
        ctl(Of BT_Date)(frm, "dte004MAX100F010").DateValue = New Date(2097, 7, 1)
        ctl(Of BT_Date)(frm, "dte006MAX100F010").DateValue = New Date(2097, 7, 31)
        txtSet(frm, "cmb012MAX100F010", "MXT1")
        txtSet(frm, "cmb016MAX100F010", "MXT2")

        Assert.Contains(click(frm, "btn005MAX000F010", DialogResult.Yes), Function(t) t.StartsWith("職員変更処理が終了しました。"))
        ' CONCAT builds one string per row, so the sorted values line up as stay 1 before stay 2.
        Assert.Equal({"1:MXT2", "2:MXT1"}, values("SELECT CONCAT(HSP_HISTORY_NO, ':', DOCTOR_CD) FROM MTI_HSP WHERE PATIENT_NO = '" & PT & "12'"))
        Assert.Equal({"1:MXT2:MXT2", "2:MXT1:MXT1"}, values("SELECT CONCAT(HSP_HISTORY_NO, ':', DOCTOR_CD, ':', REG_PERSON_CD) FROM MTI_CH WHERE PATIENT_NO = '" & PT & "12'"))
    End Sub

End Class

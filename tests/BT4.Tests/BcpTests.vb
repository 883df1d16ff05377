Imports System.IO

''' <summary>
''' 005_BCP：バーコードラベル印刷（BCP010F010 と詳細検索 BCP010F020）と
''' バーコード印刷(貸出管理)（BCP020F010 と詳細検索 BCP020F020）。
''' 画面はメニューと同じく setParam → Show で開き、詳細検索は画面のボタンから開く。
''' テストの行は患者番号 779…、診療科 TBD、病棟 TBW、管理物 TB1、管理状況 TB1 で作り、終わりに消す。
''' 印刷は BTW_PRINT_TABLE / LTW_PRINT_TABLE（この端末の行）と印刷フォルダーの依頼ファイルで確かめる。
''' ラベルのバーコード書式（環境マスタ Env_BCFormat）は患者番号＋日付（ID）にし、終わりに I に戻す。
''' </summary>
<Collection("XSY")>
Public Class BcpTests
    Implements IDisposable

    ''' <summary>
    ''' The three patient numbers are also written out literally in the seed and cleanup SQL, so a
    ''' changed constant must be changed in those strings too, or rows are left behind or never
    ''' found.
    ''' </summary>
    Private Const PT1 As String = "7790000001"     '入院 2 回（1 回目は科歴 2 件）、管理物 2 件
    Private Const PT2 As String = "7790000002"     '入院 1 回（科歴 1 件）
    ''' <summary>
    ''' Being only five characters, this patient's label barcode can hold only the characters it has
    ''' where the others hold ten.
    ''' </summary>
    Private Const PT3 As String = "77903"          '10 桁より短い患者番号、管理物 1 件
    ''' <summary>
    ''' Every screen a test opens, including child search screens, is added here so that Dispose can
    ''' close it even when an assertion fails partway through.
    ''' </summary>
    Private ReadOnly opened As New List(Of Form)

    ''' <summary>
    ''' Runs once, before any instance constructor, so that the database connections and the print
    ''' folder used below can read the loaded configuration.
    ''' </summary>
    Shared Sub New()
        clsSysMst.ctlConfigData = New clsConfig().getConfig
        Call New clsMsg().setData()
    End Sub

    ''' <summary>
    ''' xUnit builds a fresh instance for each test, so every test starts from the same seeded rows;
    ''' cleanup runs first so rows left by an interrupted earlier run do not collide with the
    ''' inserts.
    ''' </summary>
    Public Sub New()
        clsSysMst.setLoginUser("ADMIN", "管理者", New String("1"c, 20), Now, Now)
        cleanup()
        ' Rows go in with masters and patients before the rows that refer to them. Patient 1's
        ' first admission is closed and has two department-history rows, and the second is still
        ' open with no discharge date; lending rows exist for admission numbers 0 and 1; patient 1
        ' has items with serials 1 and 2 in statuses 1 and 2.
        For Each sql As String In {
            "INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_NM, PATIENT_KNM, GENDER_CD, BIRTH_DT) VALUES ('7790000001', N'試験　一郎', N'ｼｹﾝ ｲﾁﾛｳ', '1', '1980-04-05')",
            "INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_NM, PATIENT_KNM, GENDER_CD, BIRTH_DT) VALUES ('7790000002', N'試験　次郎', N'ｼｹﾝ ｼﾞﾛｳ', '1', '1981-05-06')",
            "INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_NM, PATIENT_KNM, GENDER_CD, BIRTH_DT) VALUES ('77903', N'試験　花子', N'ｼｹﾝ ﾊﾅｺ', '2', '1990-06-07')",
            "INSERT INTO MTM_DEPT (DEPT_CD, DEPT_NM, DEPT_RNM) VALUES ('TBD', N'試験内科', N'試内')",
            "INSERT INTO MTM_WARD (WARD_CD, WARD_NM, WARD_RNM, DSPORDER) VALUES ('TBW', N'試験病棟', N'試病', 1)",
            "INSERT INTO MTM_LENDITEM_MNGSTATUS (LENDITEM_CD, MNGSTATUS_CD, MNGSTATUS_NM) VALUES ('1', 'TB1', N'試験保管')",
            "INSERT INTO MTI_HSP (PATIENT_NO, HSP_HISTORY_NO, BYOREKI_NO, DEPT_CD, WARD_CD, HSP_DT, OUT_HSP_DT) VALUES ('7790000001', 1, 'T001', 'TBD', 'TBW', '2024-01-10', '2024-01-20')",
            "INSERT INTO MTI_HSP (PATIENT_NO, HSP_HISTORY_NO, BYOREKI_NO, DEPT_CD, WARD_CD, HSP_DT) VALUES ('7790000001', 2, 'T002', 'TBD', 'TBW', '2024-03-01')",
            "INSERT INTO MTI_HSP (PATIENT_NO, HSP_HISTORY_NO, BYOREKI_NO, DEPT_CD, WARD_CD, HSP_DT, OUT_HSP_DT) VALUES ('7790000002', 1, 'T201', 'TBD', 'TBW', '2023-05-06', '2023-05-20')",
            "INSERT INTO MTI_CH (PATIENT_NO, HSP_HISTORY_NO, CH_NO, BYOREKI_NO, DEPT_CD, WARD_CD, START_DT, END_DT) VALUES ('7790000001', 1, 1, 'T001', 'TBD', 'TBW', '2024-01-10', '2024-01-15')",
            "INSERT INTO MTI_CH (PATIENT_NO, HSP_HISTORY_NO, CH_NO, BYOREKI_NO, DEPT_CD, WARD_CD, START_DT, END_DT) VALUES ('7790000001', 1, 2, 'T001', 'TBD', 'TBW', '2024-01-15', '2024-01-20')",
            "INSERT INTO MTI_CH (PATIENT_NO, HSP_HISTORY_NO, CH_NO, BYOREKI_NO, DEPT_CD, WARD_CD, START_DT, END_DT) VALUES ('7790000002', 1, 1, 'T201', 'TBD', 'TBW', '2023-05-06', '2023-05-20')",
            "INSERT INTO MTI_LENDITM (PATIENT_NO, HSP_HISTORY_NO, CH_NO, RECORD_MNGSTATUS_CD) VALUES ('7790000001', 0, 0, 'TB1')",
            "INSERT INTO MTI_LENDITM (PATIENT_NO, HSP_HISTORY_NO, CH_NO, RECORD_MNGSTATUS_CD) VALUES ('7790000001', 1, 0, 'TB1')",
            "INSERT INTO LTM_MNGITEM (MNGITEM_CD, MNGITEM_NM, MNGITEM_RNM, DIV1TITLE, DIV1TITLE_RNM, DIV1TEXT_FLG, DIV2TITLE, DIV2TITLE_RNM, DIV2TEXT_FLG, DSPORDER, FIXED_CD1) VALUES ('TB1', N'試験フィルム', N'試フ', N'撮影区分', N'撮区', '0', N'撮影日', N'撮日', '2', 99, '0')",
            "INSERT INTO LTM_DIV1 (MNGITEM_CD, DIV1_CD, DIV1_NM, DIV1_RNM, DSPORDER) VALUES ('TB1', 'X', N'単純撮影', N'単純', 1)",
            "INSERT INTO LTM_MNGITEMMNGSTATUS (MNGITEM_CD, MNGSTATUS_CD, MNGSTATUS_NM, MNGSTATUS_RNM, DSPORDER) VALUES ('TB1', '1', N'保管中', N'保管', 1)",
            "INSERT INTO LTM_MNGITEMMNGSTATUS (MNGITEM_CD, MNGSTATUS_CD, MNGSTATUS_NM, MNGSTATUS_RNM, DSPORDER) VALUES ('TB1', '2', N'貸出中', N'貸出', 2)",
            "INSERT INTO LTI_MNGITEMINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, BYOREKI_NO, DIV1_CD, DIV2_CD, MNGSTATUS_CD) VALUES ('7790000001', 'TB1', 1, 'T001', 'X', '2024/01/12', '1')",
            "INSERT INTO LTI_MNGITEMINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, BYOREKI_NO, DIV1_CD, DIV2_CD, MNGSTATUS_CD) VALUES ('7790000001', 'TB1', 2, 'T001', 'X', '2024/02/01', '2')",
            "INSERT INTO LTI_MNGITEMINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, DIV1_CD, DIV2_CD, MNGSTATUS_CD) VALUES ('77903', 'TB1', 1, 'X', '2024/03/03', '1')",
            "UPDATE XTM_ENV SET ENV_VALUE = 'ID' WHERE ENV_ID = 'Env_BCFormat'"}
            ' If a statement throws, the constructor fails and xUnit does not call Dispose, so the
            ' partial rows stay until the next constructor's cleanup.
            exec(sql)
        Next
        ' The environment cache is reloaded only after the UPDATE above, so the cached barcode
        ' format is the 'ID' value; without the reload the cache would still hold the value loaded
        ' before.
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            clsSysMst.ctlEnvData = New clsEnv().getEnv(db)
        End Using
    End Sub

    ''' <summary>
    ''' Closes the screens, then deletes the seeded rows and restores the barcode format, then
    ''' reloads the environment cache so that later code in the process sees 'I' again.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Going newest first closes child search screens before their owners; the IsDisposed check
        ' skips screens that already closed themselves or were closed by the test.
        For i As Integer = opened.Count - 1 To 0 Step -1
            If Not opened(i).IsDisposed Then opened(i).Close()
        Next
        ' Pumps the queued close processing before the rows are deleted; the first test shows that
        ' closing the label screen removes this terminal's print work rows.
        Application.DoEvents()
        cleanup()
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            clsSysMst.ctlEnvData = New clsEnv().getEnv(db)
        End Using
    End Sub

#Region "補助"
    ''' <summary>
    ''' Deletes rows that refer to others before the rows they refer to, the reverse of the
    ''' constructor's insert order. The lending master row is matched by both code and name, so only
    ''' the row the receipt-date test inserts is removed. The barcode format is set back to 'I'
    ''' whatever it held before.
    ''' </summary>
    Private Shared Sub cleanup()
        For Each sql As String In {
            "DELETE FROM LTI_MNGITEMINFO WHERE MNGITEM_CD = 'TB1'",
            "DELETE FROM LTM_MNGITEMMNGSTATUS WHERE MNGITEM_CD = 'TB1'",
            "DELETE FROM LTM_DIV1 WHERE MNGITEM_CD = 'TB1'",
            "DELETE FROM LTM_MNGITEM WHERE MNGITEM_CD = 'TB1'",
            "DELETE FROM MTI_LENDITM WHERE PATIENT_NO IN ('7790000001', '7790000002', '77903')",
            "DELETE FROM MTI_CH WHERE PATIENT_NO IN ('7790000001', '7790000002', '77903')",
            "DELETE FROM MTI_HSP WHERE PATIENT_NO IN ('7790000001', '7790000002', '77903')",
            "DELETE FROM MTM_LENDITEM_MNGSTATUS WHERE MNGSTATUS_CD = 'TB1'",
            "DELETE FROM MTM_LENDITEM WHERE LENDITEM_CD = '5' AND LENDITEM_NM = N'試験貸出物'",
            "DELETE FROM MTM_WARD WHERE WARD_CD = 'TBW'",
            "DELETE FROM MTM_DEPT WHERE DEPT_CD = 'TBD'",
            "DELETE FROM XTI_BASICINFO WHERE PATIENT_NO IN ('7790000001', '7790000002', '77903')",
            "UPDATE XTM_ENV SET ENV_VALUE = 'I' WHERE ENV_ID = 'Env_BCFormat'"}
            exec(sql)
        Next
    End Sub

    ''' <summary>この端末の印刷ワークの行（表示順）</summary>
    Private Shared Function workRows(ByVal table As String) As DataRow()
        ' Filtering on this terminal's host name leaves out work rows that other terminals write
        ' to the same table.
        Dim dt As New DataTable
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            ' Ordering by DSPORDER makes index 0 the first printed row, which is the blank row
            ' when blanks are requested.
            db.setSQLDa("SELECT * FROM " & table & " WHERE HOST_NM = @HOST_NM ORDER BY DSPORDER")
            db.setParamDa("@HOST_NM", clsDB.Enum_dbType.STRING)
            db.setValDa("@HOST_NM", clsConst.CST_HOST_NM)
            db.execQueryDa(dt)
        End Using
        ' Select with no filter returns every row; an empty array is what the after-close checks
        ' expect.
        Return dt.Select()
    End Function

    ''' <summary>
    ''' Creating the folder first keeps GetFiles from throwing on a fresh machine; CreateDirectory
    ''' does nothing when the folder exists.
    ''' </summary>
    Private Shared Function printFiles() As HashSet(Of String)
        Directory.CreateDirectory(clsSysMst.ctlConfigData.PrintDir)
        Return New HashSet(Of String)(Directory.GetFiles(clsSysMst.ctlConfigData.PrintDir))
    End Function

    ''' <summary>before の後にできた印刷依頼の「REPORT_NM MODE」</summary>
    Private Shared Function newRequests(ByVal before As HashSet(Of String)) As String()
        ' New files are current paths minus the snapshot, sorted by path for a stable order. Each
        ' file is reduced to the values after the first '=' of its REPORT_NM= and MODE= lines,
        ' joined in file order, so a file with REPORT_NM=BCP010R010 above MODE=PRINT yields
        ' "BCP010R010 PRINT".
        Return printFiles().Except(before).OrderBy(Function(f) f).Select(
            Function(f) String.Join(" ", File.ReadAllLines(f).Where(Function(l) l.StartsWith("REPORT_NM=") OrElse l.StartsWith("MODE=")).Select(Function(l) l.Substring(l.IndexOf("="c) + 1)))).ToArray()
    End Function

    ''' <summary>メニューと同じ手順（setParam 8引数 → Show）で画面を開く。</summary>
    Private Function show(Of T As frmBase)(ByVal frm As T) As T
        ' Registered before setParam and Show, so the screen is still closed in Dispose if either
        ' of them throws.
        opened.Add(frm)
        ' The two-integer callback does nothing, so anything the screen reports through it is
        ' ignored.
        frm.setParam(Nothing, New Action(Of Integer, Integer)(Sub(r, c)
                                                                  End Sub), 0, 0, "バーコード印刷", frm.Name, 5, "バーコード印刷")
        frm.Show()
        ' Lets the load and show handlers finish before the test reads or sets any control.
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>画面のボタンで開いた子画面</summary>
    Private Function child(Of T As Form)(ByVal parent As Form, ByVal buttonName As String) As T
        ' PerformClick runs the click handler synchronously; a screen opened with ShowDialog would
        ' block here, so the lookup below expects a modeless child.
        ctl(Of Button)(parent, buttonName).PerformClick()
        Application.DoEvents()
        ' Single throws unless exactly one open form of type T has this parent as its Owner, so
        ' the child must be opened with its Owner set.
        Dim frm As T = Application.OpenForms.OfType(Of T)().Single(Function(f) f.Owner Is parent)
        ' Registered so that Dispose closes it if the search does not close itself.
        opened.Add(frm)
        Return frm
    End Function

    ''' <summary>act を行い、その間に出たメッセージの本文を返す（メッセージは OK で閉じる）</summary>
    Private Shared Function msgs(ByVal act As Action) As List(Of String)
        ' The watcher stays active during the DoEvents after act, so messages raised by queued
        ' events are captured too; the texts are read before the Using block disposes the watcher.
        Using w As New MsgBoxWatcher()
            act()
            Application.DoEvents()
            Return w.Texts
        End Using
    End Function

    ''' <summary>患者番号を入れて Enter（画面の EnterProc）</summary>
    Private Shared Sub lookup(ByVal frm As frmBase, ByVal mskName As String, ByVal patientNo As String)
        ' Throws if the screen has no MaskedTextBox with this name.
        Dim msk As MaskedTextBox = ctl(Of MaskedTextBox)(frm, mskName)
        msk.Text = patientNo
        ' Makes the box the active control before EnterProc runs, so the call happens with focus
        ' where a typed entry would leave it.
        frm.ActiveControl = msk
        frm.EnterProc()
        Application.DoEvents()
    End Sub

    ''' <summary>一覧のデータ（表示順）</summary>
    Private Shared Function listRows(ByVal frm As Form, ByVal gridName As String) As DataRow()
        ' Each grid row must be bound to a DataRowView; an unbound row such as a new-row
        ' placeholder would fail at the cast or at .Row. The order is the grid's row order, so any
        ' sort the grid applies shows here.
        Return ctl(Of DataGridView)(frm, gridName).Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, DataRowView).Row).ToArray()
    End Function

    Private Shared Function visibleColumns(ByVal frm As Form, ByVal gridName As String) As String()
        ' Columns enumerate in index order, not display order, so the expected arrays follow the
        ' order in which the columns were added.
        Return ctl(Of DataGridView)(frm, gridName).Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.DataPropertyName).ToArray()
    End Function
#End Region

    ''' <summary>
    ''' Every message the screen raises ends up in w.Texts and is checked only at the end, so a
    ''' failure shows there and not at the step that caused it.
    ''' </summary>
    <Fact>
    Public Sub Bcp010_LookupByPatient_PrintsBlankRowsThenEachTickedRowTimesCopies()
        ' メッセージが出ればジョブの失敗（閉じて、最後に確かめる）
        Using w As New MsgBoxWatcher()
            Dim frm As BCP.BCP010F010 = show(New BCP.BCP010F010)
            ' Uses the unit the screen opens with; the assertions below show one row per
            ' admission.
            lookup(frm, "msk008BCP010F010", PT1)
            ' 入退歴単位：入院ごとに 1 行、新しい入院が上、すべて選択済み
            Dim rows As DataRow() = listRows(frm, "dgv024BCP010F010")
            ' Newest admission on top: patient 1's second admission comes first.
            Assert.Equal({2, 1}, rows.Select(Function(r) CInt(r("HSP_HISTORY_NO"))).ToArray())
            ' A SELECTED value of -1 means ticked.
            Assert.All(rows, Sub(r) Assert.Equal(-1, CInt(r("SELECTED"))))
            ' The unit choice is locked while the list holds rows; the later test shows it
            ' unlocked again after clearing everything.
            Assert.False(ctl(Of GroupBox)(frm, "grp014BCP010F010").Enabled)

            ' 1 回目の入院だけを選び、空白 1・部数 2 で印刷
            ctl(Of Button)(frm, "btn016BCP010F010").PerformClick()
            ' Because the newest admission is on top, row 1 is admission 1; the work rows asserted
            ' below carry only admission 1, so admission 2 must be unticked when printing.
            ctl(Of DataGridView)(frm, "dgv024BCP010F010").Rows(1).Cells("c01024BCP010F010").Value = clsConst.Enum_CheckBox_Flg.Checked
            ' One blank row plus the one ticked row printed twice gives three work rows, DSPORDER
            ' 1 to 3.
            ctl(Of NumericUpDown)(frm, "nud002BCP010F010").Value = 1
            ctl(Of NumericUpDown)(frm, "nud004BCP010F010").Value = 2
            ' Snapshot taken just before printing, so only this print's request file counts as
            ' new.
            Dim before As HashSet(Of String) = printFiles()
            ctl(Of Button)(frm, "btn006BCP010F010").PerformClick()

            Dim work As DataRow() = workRows("BTW_PRINT_TABLE")
            Assert.Equal({1, 2, 3}, work.Select(Function(r) CInt(r("DSPORDER"))).ToArray())
            ' The blank row carries no patient; the two rows after it are identical copies.
            Assert.True(IsDBNull(work(0)("PATIENT_NO")))
            For Each r As DataRow In work.Skip(1)
                Assert.Equal(PT1, r("PATIENT_NO"))
                Assert.Equal(1, CInt(r("HSP_HISTORY_NO")))
                Assert.Equal("T001", r("BYOREKI_NO"))
                Assert.Equal(New Date(2024, 1, 10), CDate(r("HSP_DT")))
                ' 日付部分は入院日の yyyyMMdd（日本語環境の短い日付から / を除いたもの）
                Assert.Equal("a" & PT1 & "20240110a", r("BARCODE"))
                ' The status name comes from the lending row for admission 1, whose status code
                ' TB1 names "試験保管".
                Assert.Equal("試験保管", r("MNGSTATUS_NM"))
            Next
            ' Exactly one request file: the print button gives mode PRINT, while the other button
            ' used in the next test gives PREVIEW.
            Assert.Equal({"BCP010R010 PRINT"}, newRequests(before))

            ' 閉じるとこの端末の印刷ワークは消える
            frm.Close()
            ' Pumps the close processing before the work table is read.
            Application.DoEvents()
            Assert.Empty(workRows("BTW_PRINT_TABLE"))
            ' Passing requires that no message was raised at any step above.
            Assert.Empty(w.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub Bcp010F020_DetailSearch_AddsItsRowsToTheListAndPrintsThem()
        ' メッセージが出ればジョブの失敗（閉じて、最後に確かめる）
        Using w As New MsgBoxWatcher()
            Dim frm As BCP.BCP010F010 = show(New BCP.BCP010F010)
            lookup(frm, "msk008BCP010F010", PT1)

            ' The search screen opens from a button on the label screen and is owned by it.
            Dim search As BCP.BCP010F020 = child(Of BCP.BCP010F020)(frm, "btn010BCP010F010")
            ctl(Of CheckBox)(search, "chk004BCP010F020").Checked = True
            ctl(Of MaskedTextBox)(search, "msk005BCP010F020").Text = PT1
            ' The patient range 1 to 2 matches patient 1's two admissions and patient 2's one.
            ctl(Of MaskedTextBox)(search, "msk007BCP010F020").Text = PT2
            ctl(Of Button)(search, "btn001BCP010F020").PerformClick()
            Application.DoEvents()

            ' 検索画面は閉じ、まだ一覧に無い入院（PT2）だけが上に加わる。値は列名どおりに入る
            Assert.True(search.IsDisposed)
            Dim rows As DataRow() = listRows(frm, "dgv024BCP010F010")
            ' Patient 1's admissions are already listed, so only patient 2's admission is added,
            ' and it goes on top.
            Assert.Equal({PT2 & "-1", PT1 & "-2", PT1 & "-1"}, rows.Select(Function(r) r("PATIENT_NO").ToString & "-" & r("HSP_HISTORY_NO").ToString).ToArray())
            Assert.Equal("T201", rows(0)("BYOREKI_NO"))
            Assert.Equal("試病", rows(0)("WARD_RNM"))
            ' The list was first filled by a lookup, which stores dates as text, so the added
            ' row's date is also text here; the test at 323 shows a date-typed column when the
            ' search fills the list first.
            Assert.Equal("2023/05/06", rows(0)("HSP_DT"))
            Assert.Equal(-1, CInt(rows(0)("SELECTED")))

            Dim before As HashSet(Of String) = printFiles()
            ' All three rows are ticked and the list order carries into the work table; exactly
            ' three rows are expected, so no blank row precedes them here.
            ctl(Of Button)(frm, "btn005BCP010F010").PerformClick()
            Assert.Equal({PT2, PT1, PT1}, workRows("BTW_PRINT_TABLE").Select(Function(r) r("PATIENT_NO").ToString).ToArray())
            Assert.Equal({"BCP010R010 PREVIEW"}, newRequests(before))
            Assert.Empty(w.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub Bcp020_LookupWithItem_WritesLabelsForTheChosenPattern()
        ' メッセージが出ればジョブの失敗（閉じて、最後に確かめる）
        Using w As New MsgBoxWatcher()
            Dim frm As BCP.BCP020F010 = show(New BCP.BCP020F010)
            ' The item filter must be set before the lookups, since a lookup reads it.
            ctl(Of CheckBox)(frm, "chk010BCP020F010").Checked = True
            ctl(Of ComboBox)(frm, "cmb011BCP020F010").SelectedValue = "TB1"
            lookup(frm, "msk014BCP020F010", PT3)
            ' Looked up after patient 3, patient 1's rows end above patient 3's, with serial 1
            ' above serial 2.
            lookup(frm, "msk014BCP020F010", PT1)
            ' 新しく引いた行は 1 行ずつ先頭に入る（引いた順の逆）
            Assert.Equal({PT1 & "-1", PT1 & "-2", PT3 & "-1"}, listRows(frm, "dgv025BCP020F010").Select(Function(r) r("PATIENT_NO").ToString & "-" & r("SERIAL_NO").ToString).ToArray())

            ' Pattern "2" leads to the request for report BCP020R020 checked below; the later test
            ' with pattern "3" gets BCP020R030.
            ctl(Of ComboBox)(frm, "cmb002BCP020F010").SelectedValue = "2"
            ctl(Of NumericUpDown)(frm, "nud005BCP020F010").Value = 1
            ' One blank row plus three item rows printed once each gives four work rows.
            ctl(Of NumericUpDown)(frm, "nud007BCP020F010").Value = 1
            Dim before As HashSet(Of String) = printFiles()
            ' This button gives mode PREVIEW; the button used in the next test gives PRINT.
            ctl(Of Button)(frm, "btn008BCP020F010").PerformClick()

            ' 空白 1 行、続いて各行。バーコード＝管理物コード＋患者番号 1～10 桁目（短ければあるだけ）＋区分1＋区分2（日付は yyyymmdd）
            Dim work As DataRow() = workRows("LTW_PRINT_TABLE")
            Assert.True(IsDBNull(work(0)("PATIENT_NO")))
            ' Each barcode is the item code, then the patient number, then DIV1_CD, then DIV2_CD
            ' without its slashes; patient 3's short number goes in whole.
            Assert.Equal({"TB1" & PT1 & "X20240112", "TB1" & PT1 & "X20240201", "TB1" & PT3 & "X20240303"},
                         work.Skip(1).Select(Function(r) r("BARCODE").ToString).ToArray())
            ' Index 3 is patient 3's row, after the blank row and patient 1's two rows; full-width
            ' spaces are removed before the name is compared.
            Assert.Equal("試験花子", work(3)("PATIENT_NM").ToString.Replace("　", ""))
            ' The DIV1 name is read from the division master row for code X.
            Assert.Equal("単純撮影", work(3)("DIV1_NM"))
            Assert.Equal({"BCP020R020 PREVIEW"}, newRequests(before))
            Assert.Empty(w.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub Bcp020F020_DetailSearch_AddsTheFirstItemOfEachPatientToTheList()
        ' メッセージが出ればジョブの失敗（閉じて、最後に確かめる）
        Using w As New MsgBoxWatcher()
            Dim frm As BCP.BCP020F010 = show(New BCP.BCP020F010)
            ' Opened with no lookup first, so every listed row comes from the search.
            Dim search As BCP.BCP020F020 = child(Of BCP.BCP020F020)(frm, "btn015BCP020F010")
            ctl(Of CheckBox)(search, "chk001BCP020F020").Checked = True
            ctl(Of CheckBox)(search, "chk005BCP020F020").Checked = True
            ctl(Of MaskedTextBox)(search, "msk006BCP020F020").Text = PT1
            ' Patient 2 lies in this range but has no managed items, so it cannot appear.
            ctl(Of MaskedTextBox)(search, "msk008BCP020F020").Text = PT3
            ctl(Of CheckBox)(search, "chk016BCP020F020").Checked = True
            ctl(Of ComboBox)(search, "cmb017BCP020F020").SelectedValue = "TB1"
            ctl(Of Button)(search, "btn002BCP020F020").PerformClick()
            Application.DoEvents()

            Assert.True(search.IsDisposed)
            ' Sorted before comparing, so the order in which the search adds rows does not matter;
            ' patient 1 gives only serial 1 even though it has two items.
            Assert.Equal({PT1 & "-1", PT3 & "-1"}, listRows(frm, "dgv025BCP020F010").Select(Function(r) r("PATIENT_NO").ToString & "-" & r("SERIAL_NO").ToString).OrderBy(Function(s) s).ToArray())

            Dim before As HashSet(Of String) = printFiles()
            ctl(Of ComboBox)(frm, "cmb002BCP020F010").SelectedValue = "3"
            ' Two work rows, one per listed item, so with the values the screen opens with no
            ' blank row is added and each item is printed once.
            ctl(Of Button)(frm, "btn009BCP020F010").PerformClick()
            Assert.Equal(2, workRows("LTW_PRINT_TABLE").Length)
            Assert.Equal({"BCP020R030 PRINT"}, newRequests(before))
            Assert.Empty(w.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub Bcp010_PrintNeedsATickedRow_EachUnitListsItsOwnRows_AndRowsAlreadyListedAreRefused()
        ' Declared outside the lambdas so the screen opened inside the first one can be used by
        ' the later steps.
        Dim frm As BCP.BCP010F010 = Nothing
        ' 選んだ行が無ければ印刷しない
        Assert.Equal({"対象データが選択されていません。"}, msgs(Sub()
                                                      ' The screen is opened inside msgs, so a message
                                                      ' raised while opening would also be counted in the
                                                      ' single expected text.
                                                      frm = show(New BCP.BCP010F010)
                                                      ctl(Of Button)(frm, "btn006BCP010F010").PerformClick()
                                                  End Sub))
        ' The refusal writes no work rows.
        Assert.Empty(workRows("BTW_PRINT_TABLE"))

        ' 患者単位：患者 1 行（状態は入院・科歴番号 0 の貸出物）。同じ患者をもう一度引くと断る
        Assert.Empty(msgs(Sub()
                              ' Patient unit must be chosen while the list is still empty, since
                              ' the unit choice is locked once rows exist.
                              ctl(Of RadioButton)(frm, "rdo011BCP010F010").PerformClick()
                              lookup(frm, "msk008BCP010F010", PT1)
                          End Sub))
        ' In patient unit the grid shows only these four columns, in this order.
        Assert.Equal({"SELECTED", "PATIENT_NO", "PATIENT_NM", "MNGSTATUS_NM"}, visibleColumns(frm, "dgv024BCP010F010"))
        Assert.Equal("試験保管", listRows(frm, "dgv024BCP010F010").Single()("MNGSTATUS_NM"))
        ' A second lookup of the same patient is refused, and the list keeps its single row.
        Assert.Equal({"一覧に既にあるデータのため、追加できません。"}, msgs(Sub() lookup(frm, "msk008BCP010F010", PT1)))
        Assert.Single(listRows(frm, "dgv024BCP010F010"))

        ' 全クリアで単位を選び直せる。科歴単位：科歴ごとに 1 行、初回入院のみは入院 1・科歴 1 だけを選ぶ
        Assert.Empty(msgs(Sub()
                              ctl(Of Button)(frm, "btn018BCP010F010").PerformClick()
                              ' Checked inside the lambda, right after the clear-all click and
                              ' before a new lookup locks the unit choice again.
                              Assert.True(ctl(Of GroupBox)(frm, "grp014BCP010F010").Enabled)
                              ctl(Of RadioButton)(frm, "rdo013BCP010F010").PerformClick()
                              lookup(frm, "msk008BCP010F010", PT1)
                              ' After this click only admission 1's department history 1 is
                              ' ticked; the row with history 2 stays unticked.
                              ctl(Of Button)(frm, "btn019BCP010F010").PerformClick()
                          End Sub))
        Assert.Contains("CH_NO", visibleColumns(frm, "dgv024BCP010F010"))
        Assert.Contains("START_DT", visibleColumns(frm, "dgv024BCP010F010"))
        ' Only admission 1 has department-history rows: history 2 is on top and unticked (0),
        ' history 1 is below and ticked (-1).
        Assert.Equal({"1-2:0", "1-1:-1"}, listRows(frm, "dgv024BCP010F010").Select(Function(r) r("HSP_HISTORY_NO").ToString & "-" & r("CH_NO").ToString & ":" & r("SELECTED").ToString).ToArray())
    End Sub

    <Fact>
    Public Sub Bcp010_LookupAfterDetailSearch_KeepsEachValueInItsColumn()
        ' メッセージが出ればジョブの失敗（閉じて、最後に確かめる）
        Using w As New MsgBoxWatcher()
            ' 詳細検索の結果（日付は日付型、病棟コード・表示順なし）に、患者番号で引いた行（日付は文字）を足す
            Dim frm As BCP.BCP010F010 = show(New BCP.BCP010F010)
            ' Searching first means the search sets up the list, with date-typed columns, before
            ' any lookup adds rows.
            Dim search As BCP.BCP010F020 = child(Of BCP.BCP010F020)(frm, "btn010BCP010F010")
            ctl(Of CheckBox)(search, "chk004BCP010F020").Checked = True
            ctl(Of MaskedTextBox)(search, "msk005BCP010F020").Text = PT2
            ctl(Of MaskedTextBox)(search, "msk007BCP010F020").Text = PT2
            ctl(Of Button)(search, "btn001BCP010F020").PerformClick()
            Application.DoEvents()
            ' The lookup rows, dated as text, are added to the list built by the search.
            lookup(frm, "msk008BCP010F010", PT1)

            Dim rows As DataRow() = listRows(frm, "dgv024BCP010F010")
            ' Patient 1's admissions come in the order 1 then 2 here, unlike the first test, where
            ' a lookup into an empty list put admission 2 on top.
            Assert.Equal({PT1 & "-1", PT1 & "-2", PT2 & "-1"}, rows.Select(Function(r) r("PATIENT_NO").ToString & "-" & r("HSP_HISTORY_NO").ToString).ToArray())
            ' The lookup's text dates must have become dates in the search's date-typed column, or
            ' CDate would read them differently or fail.
            Assert.Equal(New Date(2024, 1, 10), CDate(rows(0)("HSP_DT")))
            Assert.Equal(New Date(2024, 1, 20), CDate(rows(0)("OUT_HSP_DT")))
            Assert.Equal("T001", rows(0)("BYOREKI_NO"))
            Assert.Equal("試内", rows(0)("DEPT_RNM"))
            Assert.Equal("試験保管", rows(0)("MNGSTATUS_NM"))
            ' Admission 2 has no discharge date, so the cell holds DBNull.
            Assert.True(IsDBNull(rows(1)("OUT_HSP_DT")))
            Assert.Empty(w.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub Bcp010F020_PatientUnitSearch_GivesOnePatientRowForMatchingAdmissions()
        ' メッセージが出ればジョブの失敗（閉じて、最後に確かめる）
        Using w As New MsgBoxWatcher()
            ' 患者単位の入院条件は患者への絞込み：条件に合う入院が 2 回でも患者は 1 行、合う入院の無い患者は出ない
            Dim frm As BCP.BCP010F010 = show(New BCP.BCP010F010)
            ' Patient unit is chosen before the search opens, so the search returns patient rows.
            ctl(Of RadioButton)(frm, "rdo011BCP010F010").PerformClick()
            Dim search As BCP.BCP010F020 = child(Of BCP.BCP010F020)(frm, "btn010BCP010F010")
            ctl(Of CheckBox)(search, "chk004BCP010F020").Checked = True
            ctl(Of MaskedTextBox)(search, "msk005BCP010F020").Text = PT1
            ctl(Of MaskedTextBox)(search, "msk007BCP010F020").Text = PT2
            ctl(Of CheckBox)(search, "chk023BCP010F020").Checked = True
            ctl(Of BT_Date)(search, "dte024BCP010F020").DateValue = New Date(2024, 1, 1)
            ' Both of patient 1's admissions fall in this range and patient 2's does not, so only
            ' one patient row is expected.
            ctl(Of BT_Date)(search, "dte026BCP010F020").DateValue = New Date(2024, 12, 31)
            ctl(Of Button)(search, "btn001BCP010F020").PerformClick()
            Application.DoEvents()

            Assert.Equal({PT1}, listRows(frm, "dgv024BCP010F010").Select(Function(r) r("PATIENT_NO").ToString).ToArray())
            Assert.Empty(w.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub Bcp010F020_Other3TabSearch_FiltersOnTheOther3Columns()
        ' メッセージが出ればジョブの失敗（閉じて、最後に確かめる）
        Using w As New MsgBoxWatcher()
            ' 管理物情報３タブの受付日は MTI_LENDITM.OTHER3_RECEIPT_DT で絞る
            exec("INSERT INTO MTM_LENDITEM (LENDITEM_CD, LENDITEM_NM, LENDITEM_RNM, UNIT_CD) VALUES ('5', N'試験貸出物', N'試貸', '1')")
            ' The @P0 parameter takes PT1; only patient 1's admission-0 lending row gets a receipt
            ' date.
            exec("UPDATE MTI_LENDITM SET OTHER3_RECEIPT_DT = '2024-05-05' WHERE PATIENT_NO = @P0 AND HSP_HISTORY_NO = 0", PT1)
            Dim frm As BCP.BCP010F010 = show(New BCP.BCP010F010)
            ctl(Of RadioButton)(frm, "rdo011BCP010F010").PerformClick()
            Dim search As BCP.BCP010F020 = child(Of BCP.BCP010F020)(frm, "btn010BCP010F010")
            ctl(Of CheckBox)(search, "chk004BCP010F020").Checked = True
            ctl(Of MaskedTextBox)(search, "msk005BCP010F020").Text = PT1
            ctl(Of MaskedTextBox)(search, "msk007BCP010F020").Text = PT2
            ctl(Of CheckBox)(search, "chk133BCP010F020").Checked = True
            ctl(Of BT_Date)(search, "dte134BCP010F020").DateValue = New Date(2024, 5, 1)
            ' The range holds the receipt date set above, so patient 1 is returned and patient 2,
            ' without one, is not.
            ctl(Of BT_Date)(search, "dte136BCP010F020").DateValue = New Date(2024, 5, 31)
            ctl(Of Button)(search, "btn001BCP010F020").PerformClick()
            Application.DoEvents()

            Assert.Equal({PT1}, listRows(frm, "dgv024BCP010F010").Select(Function(r) r("PATIENT_NO").ToString).ToArray())
            Assert.Empty(w.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub Bcp020_OpenedWithItems_ClearUnselectedRemovesTheUntickedRows()
        ' メッセージが出ればジョブの失敗（閉じて、最後に確かめる）
        Using w As New MsgBoxWatcher()
            ' 呼出し元が渡した管理物で開いた一覧（連番の大きい順）から、外した行を選択外クリアで除く
            Dim items As New ArrayList
            For Each serial As Integer In {1, 2}
                items.Add(New BCP.clsBCP020F010 With {.PATIENT_NO = PT1, .MNGITEM_CD = "TB1", .SERIAL_NO = serial})
            Next
            ' The list opens with the highest serial first, so row 0 is serial 2.
            Dim frm As BCP.BCP020F010 = show(New BCP.BCP020F010(items))
            ' Unticking row 0 leaves serial 1 as the only ticked row.
            ctl(Of DataGridView)(frm, "dgv025BCP020F010").Rows(0).Cells("c01025BCP020F010").Value = clsConst.Enum_CheckBox_Flg.Non_Checked
            ctl(Of Button)(frm, "btn019BCP020F010").PerformClick()

            ' Only the ticked serial 1 is left after clearing the unticked rows.
            Assert.Equal({PT1 & "-1"}, listRows(frm, "dgv025BCP020F010").Select(Function(r) r("PATIENT_NO").ToString & "-" & r("SERIAL_NO").ToString).ToArray())
            Assert.Empty(w.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub Bcp020F020_Search_NeedsACondition_AndAppliesBothTabs()
        ' Both screens are declared outside so the second step can reuse the search that stayed
        ' open.
        Dim frm As BCP.BCP020F010 = Nothing
        Dim search As BCP.BCP020F020 = Nothing
        Assert.Equal({"検索条件が未指定のため、検索できません。"}, msgs(Sub()
                                                         frm = show(New BCP.BCP020F010)
                                                         search = child(Of BCP.BCP020F020)(frm, "btn015BCP020F010")
                                                         ' With this box unticked and nothing else ticked, no
                                                         ' condition is left, so the search is refused.
                                                         ctl(Of CheckBox)(search, "chk001BCP020F020").Checked = False
                                                         ctl(Of Button)(search, "btn002BCP020F020").PerformClick()
                                                     End Sub))
        ' A refused search leaves the search screen open, so the next step can fill it in again.
        Assert.False(search.IsDisposed)

        ' 基本情報（患者番号の範囲）と明細情報（管理物・管理状況）の条件は一つの WHERE にまとまる
        Assert.Empty(msgs(Sub()
                              ctl(Of CheckBox)(search, "chk005BCP020F020").Checked = True
                              ctl(Of MaskedTextBox)(search, "msk006BCP020F020").Text = PT1
                              ctl(Of MaskedTextBox)(search, "msk008BCP020F020").Text = PT3
                              ctl(Of CheckBox)(search, "chk016BCP020F020").Checked = True
                              ctl(Of ComboBox)(search, "cmb017BCP020F020").SelectedValue = "TB1"
                              ctl(Of CheckBox)(search, "chk019BCP020F020").Checked = True
                              ' Patient range, item TB1 and status "2" together match only patient
                              ' 1's serial 2, so the conditions from both tabs are combined.
                              ctl(Of ComboBox)(search, "cmb020BCP020F020").SelectedValue = "2"
                              ctl(Of Button)(search, "btn002BCP020F020").PerformClick()
                          End Sub))
        ' A successful search closes the search screen, as in the other search tests.
        Assert.True(search.IsDisposed)
        Assert.Equal({PT1 & "-2"}, listRows(frm, "dgv025BCP020F010").Select(Function(r) r("PATIENT_NO").ToString & "-" & r("SERIAL_NO").ToString).ToArray())
    End Sub

End Class

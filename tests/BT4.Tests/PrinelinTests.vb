Imports System.IO

''' <summary>
''' 009_PRINELIN：登録／貸出（PRINELIN010F010 の各タブと子画面）と返却督促（PRINELIN020F010）。
''' 画面はメニューと同じく setParam → Show で開き、子画面は画面のボタンから開く。
''' テストの行は患者番号 9092…、管理物 Q91 / Q92、貸出目的 Q1 / Q2、配置場所 Q01、職員 PRNQ1 で作り、終わりに消す。
''' </summary>
<Collection("XSY")>
Partial Public Class PrinelinTests
    Implements IDisposable

    ''' <summary>
    ''' Patient numbers used by the tests. cleanup deletes every row under them.
    ''' </summary>
    Private Const PT1 As String = "9092000001"
    Private Const PT2 As String = "9092000002"
    Private Const ITEM As String = "Q91"
    ''' <summary>
    ''' Forms opened by a test, in opening order. Dispose closes them newest first.
    ''' </summary>
    Private ReadOnly opened As New List(Of Form)

    ''' <summary>
    ''' This runs once for the class, before the first test. Config is loaded first because clsDB is
    ''' built from it; messages and environment data are loaded after it.
    ''' </summary>
    Shared Sub New()
        clsSysMst.ctlConfigData = New clsConfig().getConfig
        Call New clsMsg().setData()
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            clsSysMst.ctlEnvData = New clsEnv().getEnv(db)
        End Using
    End Sub

    ''' <summary>
    ''' Runs before each test. Leftovers from an earlier aborted run are removed first, so the
    ''' master inserts below do not hit existing keys.
    ''' </summary>
    Public Sub New()
        ' Logs in as ADMIN, passing a string of 200 '1' characters.
        clsSysMst.setLoginUser("ADMIN", "管理者", New String("1"c, 200), Now, Now)
        cleanup()
        ' Purpose Q1 has 7 lending days and Q2 has NULL. Status 01 is the kept state, 02 is set by
        ' addLend, and tests set 03 to make an item unlendable.
        For Each sql As String In {
            "INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_NM, PATIENT_KNM, GENDER_CD, BIRTH_DT) VALUES ('9092000001', N'登録　一郎', N'ﾄｳﾛｸ ｲﾁﾛｳ', '1', '1970-04-01')",
            "INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_NM, PATIENT_KNM, GENDER_CD, BIRTH_DT) VALUES ('9092000002', N'貸出　二郎', N'ｶｼﾀﾞｼ ｼﾞﾛｳ', '1', '1980-05-05')",
            "INSERT INTO LTM_MNGITEM (MNGITEM_CD, MNGITEM_NM, MNGITEM_RNM, DIV1TITLE, DIV1TITLE_RNM, DIV1TEXT_FLG, DIV2TITLE, DIV2TITLE_RNM, DIV2TEXT_FLG, DATE1TITLE, DATE1TITLE_RNM, BYOREKITITLE, BYOREKITITLE_RNM, MNGITEMTEXT3TITLE, MNGITEMTEXT3TITLE_RNM, DSPORDER, FIXED_CD1) VALUES ('Q91', N'試験カルテ', N'試カ', N'診療科', N'科', '0', N'冊番号', N'冊', '1', N'入院日', N'入院', N'病歴番号', N'病歴', N'備考', N'備考', 1, '0')",
            "INSERT INTO LTM_DIV1 (MNGITEM_CD, DIV1_CD, DIV1_NM, DIV1_RNM, DSPORDER) VALUES ('Q91', '01', N'内科', N'内', 1)",
            "INSERT INTO LTM_MNGITEMMNGSTATUS (MNGITEM_CD, MNGSTATUS_CD, MNGSTATUS_NM, MNGSTATUS_RNM, DSPORDER, FIXED_CD1, FIXED_CD2, FIXED_CD3) VALUES ('Q91', '01', N'保管中', N'保管', 1, '1', '0', '1')",
            "INSERT INTO LTM_MNGITEMMNGSTATUS (MNGITEM_CD, MNGSTATUS_CD, MNGSTATUS_NM, MNGSTATUS_RNM, DSPORDER, FIXED_CD1, FIXED_CD2, FIXED_CD3) VALUES ('Q91', '02', N'貸出中', N'貸出', 2, '2', '0', '0')",
            "INSERT INTO LTM_MNGITEMMNGSTATUS (MNGITEM_CD, MNGSTATUS_CD, MNGSTATUS_NM, MNGSTATUS_RNM, DSPORDER, FIXED_CD1, FIXED_CD2, FIXED_CD3) VALUES ('Q91', '03', N'廃棄', N'廃棄', 3, '3', '1', '0')",
            "INSERT INTO LTM_MNGITEMKEEPLCT (MNGITEM_CD, KEEPLCT_CD, KEEPLCT_NM, KEEPLCT_RNM, DSPORDER, FIXED_CD1, FIXED_CD2) VALUES ('Q91', 'Q01', N'試験書庫', N'試書', 1, '0', '1')",
            "INSERT INTO LTM_LENDAIM (LENDAIM_CD, LENDAIM_NM, LENDAIM_RNM, LENDDAYS, DSPORDER) VALUES ('Q1', N'試験外来', N'試外', 7, 1)",
            "INSERT INTO LTM_LENDAIM (LENDAIM_CD, LENDAIM_NM, LENDAIM_RNM, LENDDAYS, DSPORDER) VALUES ('Q2', N'試験研究', N'試研', NULL, 2)",
            "INSERT INTO LTM_MNGITEMLCT (LCT_CD, LCT_NM, LCT_RNM, DSPORDER) VALUES ('Q01', N'試験外来室', N'試外', 1)",
            "INSERT INTO XTM_STAFF (STAFF_CD, STAFF_NM, STAFFDIV_CD, DSPORDER) VALUES ('PRNQ1', N'試験　係員', '03', 1)"}
            exec(sql)
        Next
    End Sub

    ''' <summary>
    ''' Newest forms close first, so child forms close before the forms that own them. Forms the
    ''' test already closed are skipped because they are disposed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For i As Integer = opened.Count - 1 To 0 Step -1
            If Not opened(i).IsDisposed Then opened(i).Close()
        Next
        ' DoEvents lets the close handlers run before cleanup deletes the data they may use.
        Application.DoEvents()
        cleanup()
    End Sub

#Region "補助"
    ''' <summary>
    ''' Lendings and items are deleted before the master rows they refer to. Start-status rows for
    ''' this host and item-selection rows for ADMIN under PRINELIN form ids are also cleared, so no
    ''' saved form state carries over between tests.
    ''' </summary>
    Private Shared Sub cleanup()
        For Each sql As String In {
            "DELETE FROM LTI_LENDINFO WHERE PATIENT_NO IN ('9092000001', '9092000002')",
            "DELETE FROM LTI_MNGITEMINFO WHERE PATIENT_NO IN ('9092000001', '9092000002')",
            "DELETE FROM LTI_MNGITEM_RETVALUE WHERE MNGITEM_CD = 'Q91'",
            "DELETE FROM LTM_MNGITEM_DEFINITION WHERE MNGITEM_CD = 'Q91'",
            "DELETE FROM MTI_HSP WHERE PATIENT_NO IN ('9092000001', '9092000002')",
            "DELETE FROM LTI_LENDPREPARE_DETAIL WHERE SLIP_CD = 'R0101-9101'",
            "DELETE FROM LTI_LENDPREPARE WHERE SLIP_CD = 'R0101-9101'",
            "DELETE FROM LTM_LENDCMB WHERE MNGITEM_CD = 'Q91'",
            "DELETE FROM LTM_MNGITEMKEEPLCT WHERE MNGITEM_CD = 'Q91'",
            "DELETE FROM LTM_MNGITEMMNGSTATUS WHERE MNGITEM_CD = 'Q91'",
            "DELETE FROM LTM_DIV1 WHERE MNGITEM_CD = 'Q91'",
            "DELETE FROM LTM_MNGITEM WHERE MNGITEM_CD = 'Q91'",
            "DELETE FROM LTM_LENDAIM WHERE LENDAIM_CD IN ('Q1', 'Q2')",
            "DELETE FROM LTM_MNGITEMLCT WHERE LCT_CD = 'Q01'",
            "DELETE FROM XTM_STAFF WHERE STAFF_CD = 'PRNQ1'",
            "DELETE FROM XTI_BASICINFO WHERE PATIENT_NO IN ('9092000001', '9092000002')",
            "DELETE FROM XTI_STARTSTATUS WHERE FNC_CD LIKE 'PRINELIN%' AND HOST_NM = '" & clsConst.CST_HOST_NM & "'",
            "DELETE FROM XTM_ITMSEL_LIST WHERE FORM_ID LIKE 'PRINELIN%' AND USER_CD = 'ADMIN'"}
            exec(sql)
        Next
    End Sub

    ''' <summary>
    ''' Each call uses its own connection. When nothing matches, it returns an empty array.
    ''' </summary>
    Private Shared Function query(ByVal sql As String) As DataRow()
        Dim dt As New DataTable
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQLDa(sql)
            db.execQueryDa(dt)
        End Using
        Return dt.Select()
    End Function

    ''' <summary>管理物を１件登録（状況 01 保管中）</summary>
    Private Shared Sub addItem(ByVal patientNo As String, ByVal serialNo As Integer, Optional ByVal status As String = "01", Optional ByVal volumeKey As String = "NULL")
        ' BYOREKI_NO becomes "B" plus the serial and DIV2_CD the serial as text. volumeKey goes
        ' into the SQL as given, so the default "NULL" stores NULL and any other value must
        ' already be a quoted literal.
        exec("INSERT INTO LTI_MNGITEMINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, BYOREKI_NO, DIV1_CD, DIV2_CD, MNGSTATUS_CD, KEEPLCT_CD, VOLUMEKEY) VALUES ('" &
             patientNo & "', 'Q91', " & serialNo & ", 'B" & serialNo & "', '01', '" & serialNo & "', '" & status & "', 'Q01', " & volumeKey & ")")
    End Sub

    ''' <summary>貸出中の貸出情報を１件登録</summary>
    Private Shared Sub addLend(ByVal patientNo As String, ByVal serialNo As Integer, ByVal lendSerialNo As Integer, ByVal slip As String,
                               ByVal issue As Date, ByVal expect As Date)
        ' Every lending uses purpose Q1, location Q01 and borrower PRNQ1. Dates are written as
        ' yyyy-MM-dd, independent of culture.
        exec("INSERT INTO LTI_LENDINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO, SLIP_CD, LENDAIM_CD, LCT_CD, LCT_NM, ISSUE_DT, EXPECTBACK_DT, BORROWER_CD, BORROWER_NM) VALUES ('" &
             patientNo & "', 'Q91', " & serialNo & ", " & lendSerialNo & ", '" & slip & "', 'Q1', 'Q01', N'試験外来室', '" & issue.ToString("yyyy-MM-dd") & "', '" & expect.ToString("yyyy-MM-dd") & "', 'PRNQ1', N'試験　係員')")
        ' The item is set to status 02. If no item row exists, this update changes nothing, so
        ' addItem must come first.
        exec("UPDATE LTI_MNGITEMINFO SET MNGSTATUS_CD = '02' WHERE PATIENT_NO = '" & patientNo & "' AND MNGITEM_CD = 'Q91' AND SERIAL_NO = " & serialNo)
    End Sub

    ''' <summary>
    ''' CreateDirectory does nothing if the folder already exists, so a snapshot can be taken even
    ''' before any print.
    ''' </summary>
    Private Shared Function printFiles() As HashSet(Of String)
        Directory.CreateDirectory(clsSysMst.ctlConfigData.PrintDir)
        Return New HashSet(Of String)(Directory.GetFiles(clsSysMst.ctlConfigData.PrintDir))
    End Function

    ''' <summary>before の後にできた印刷依頼の「REPORT_NM MODE」</summary>
    Private Shared Function newRequests(ByVal before As HashSet(Of String)) As String()
        ' New files are sorted by name. Each one becomes the values of its REPORT_NM= and MODE=
        ' lines, in file order, joined by a space, for example "PRINELIN020R010 PRINT".
        Return printFiles().Except(before).OrderBy(Function(f) f).Select(
            Function(f) String.Join(" ", File.ReadAllLines(f).Where(Function(l) l.StartsWith("REPORT_NM=") OrElse l.StartsWith("MODE=")).Select(Function(l) l.Substring(l.IndexOf("="c) + 1)))).ToArray()
    End Function

    ''' <summary>メニューと同じ手順（setParam → Show）で画面を開く。</summary>
    Private Function show(Of T As frmBase)(ByVal frm As T) As T
        ' The form is added before setParam and Show, so Dispose closes it even if opening throws.
        opened.Add(frm)
        ' The first action writes only logERR entries to the console, so form errors show in the
        ' test output. The second action ignores its arguments.
        frm.setParam(New Action(Of clsSysMst.logLevel, String, String, String, String, String, String)(Sub(l, a, c, m, g, f, msg)
                                                                                                           If l = clsSysMst.logLevel.logERR Then Console.WriteLine("ERRLOG " & c & "." & m & " " & msg)
                                                                                                       End Sub), New Action(Of Integer, Integer)(Sub(r, c)
                                                                  End Sub), 0, 0, "登録／貸出", frm.Name, 9, "登録／貸出")
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>画面のボタンで開いた子画面</summary>
    Private Function child(Of T As Form)(ByVal parent As Form, ByVal buttonName As String) As T
        ' Single throws when the button opened no such form or more than one, which fails the test
        ' at this point.
        ctl(Of Button)(parent, buttonName).PerformClick()
        Application.DoEvents()
        Dim frm As T = Application.OpenForms.OfType(Of T)().Single(Function(f) f.Owner Is parent)
        opened.Add(frm)
        Return frm
    End Function

    ''' <summary>番号を入れて Enter（画面の EnterProc）</summary>
    Private Shared Sub enter(ByVal frm As frmBase, ByVal mskName As String, ByVal value As String)
        Dim msk As MaskedTextBox = ctl(Of MaskedTextBox)(frm, mskName)
        msk.Text = value
        ' The field is made active before EnterProc, as when Enter is pressed in it.
        frm.ActiveControl = msk
        frm.EnterProc()
        Application.DoEvents()
    End Sub

    Private Shared Sub setCombo(ByVal frm As Form, ByVal name As String, ByVal value As String)
        Dim cmb As ComboBox = ctl(Of ComboBox)(frm, name)
        ' The value is matched through SelectedValue. DoEvents lets change handlers run, such as
        ' the one that fills the expected return date when the purpose is set.
        cmb.SelectedValue = value
        Application.DoEvents()
    End Sub

    Private Shared Sub tab(ByVal frm As Form, ByVal pageName As String)
        ' The tab control name is fixed, so this helper works only on PRINELIN010F010.
        Dim tc As TabControl = ctl(Of TabControl)(frm, "tab001PRINELIN010F010")
        tc.SelectedTab = ctl(Of TabPage)(frm, pageName)
        Application.DoEvents()
    End Sub

    ''' <summary>一覧のデータ（表示順）</summary>
    Private Shared Function listRows(ByVal frm As Form, ByVal gridName As String) As DataRow()
        ' The grid must be bound to a DataView. Each DataBoundItem is cast to DataRowView to reach
        ' its DataRow, in display order.
        Return ctl(Of DataGridView)(frm, gridName).Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, DataRowView).Row).ToArray()
    End Function
#End Region

    ''' <summary>開いている子画面（Owner が parent のもの）</summary>
    Private Function opening(Of T As Form)(ByVal parent As Form) As T
        ' Returns Nothing when no such form is open and throws if more than one is. A form it
        ' finds is added to opened so Dispose closes it.
        Dim frm As T = Application.OpenForms.OfType(Of T)().SingleOrDefault(Function(f) f.Owner Is parent)
        If frm IsNot Nothing Then opened.Add(frm)
        Return frm
    End Function

    <Fact>
    Public Sub Lend_NumbersSlipInIssueMonth_SetsExpectedReturnAndOnLoan_RefusesUnlendable()
        ' Two kept items for PT1. Serial 2 is made unlendable after listing.
        addItem(PT1, 1)
        addItem(PT1, 2)
        ' 同じ月（2001/04）の既存伝票 E0104-0007（返却済み）
        addItem(PT2, 1)
        addLend(PT2, 1, 1, "E0104-0007", #4/2/2001#, #4/9/2001#)
        ' The earlier slip of the same issue month is already returned, yet the new slip number
        ' must still follow it: E0104-0007 leads to E0104-0008.
        exec("UPDATE LTI_LENDINFO SET BACK_DT = '2001-04-05' WHERE PATIENT_NO = '" & PT2 & "'")

        Dim frm As PRINELIN.PRINELIN010F010 = show(New PRINELIN.PRINELIN010F010)
        tab(frm, "tpg077PRINELIN010F010")
        ctl(Of RadioButton)(frm, "rdo089PRINELIN010F010").Checked = True
        enter(frm, "msk090PRINELIN010F010", PT1)
        Assert.Equal(2, listRows(frm, "dgv104PRINELIN010F010").Length)
        ' Both rows are selected while both are still lendable.
        ctl(Of Button)(frm, "btn095PRINELIN010F010").PerformClick()
        ' 一覧に出した後、別の端末で 2 が廃棄（貸出不可）になった
        exec("UPDATE LTI_MNGITEMINFO SET MNGSTATUS_CD = '03' WHERE PATIENT_NO = '" & PT1 & "' AND SERIAL_NO = 2")

        ' The issue date is set before the purpose: the issue day plus Q1's 7 lending days gives
        ' the expected return date asserted next.
        ctl(Of BT_Date)(frm, "dte118PRINELIN010F010").DateValue = #4/10/2001#
        setCombo(frm, "cmb106PRINELIN010F010", "Q1")
        Assert.Equal(#4/17/2001#, ctl(Of BT_Date)(frm, "dte120PRINELIN010F010").DateValue)
        setCombo(frm, "cmb109PRINELIN010F010", "Q01")
        setCombo(frm, "cmb126PRINELIN010F010", "PRNQ1")
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            ctl(Of Button)(frm, "btn139PRINELIN010F010").PerformClick()
            Application.DoEvents()
            Assert.True(w.Saw("E0104-0008"), String.Join("|", w.Texts))
        End Using

        Dim lend As DataRow() = query("SELECT * FROM LTI_LENDINFO WHERE PATIENT_NO = '" & PT1 & "'")
        ' Only serial 1 was lent. It gets lending serial 1 as its first lending.
        Assert.Single(lend)
        Assert.Equal(1, CInt(lend(0)("SERIAL_NO")))
        Assert.Equal(1, CInt(lend(0)("LENDSERIAL_NO")))
        Assert.Equal("E0104-0008", lend(0)("SLIP_CD"))
        Assert.Equal(#4/17/2001#, CDate(lend(0)("EXPECTBACK_DT")))
        Assert.Equal("試験　係員", lend(0)("BORROWER_NM"))
        Assert.Equal("試験外来室", lend(0)("LCT_NM"))
        ' Serial 1 becomes status 02 (lent). Serial 2 keeps the 03 set above.
        Assert.Equal({"02", "03"}, query("SELECT MNGSTATUS_CD FROM LTI_MNGITEMINFO WHERE PATIENT_NO = '" & PT1 & "' ORDER BY SERIAL_NO").Select(Function(r) r(0).ToString).ToArray())
        ' 貸し出せなかった 2 はエラー一覧（F100）に出る
        Dim errs As PRINELIN.PRINELIN010F100 = opening(Of PRINELIN.PRINELIN010F100)(frm)
        Assert.NotNull(errs)
        Assert.Equal(1, ctl(Of DataGridView)(errs, "dgv001PRINELIN010F100").Rows.Count)
        ' The error form is closed before printing, so later output steps are not blocked by it.
        errs.Close()
        Application.DoEvents()

        ' 貸出票（Excel）と貸出一覧（レポート）を印刷
        Dim before As HashSet(Of String) = printFiles()
        ctl(Of RadioButton)(frm, "rdo146PRINELIN010F010").Checked = True
        Using w As New MsgBoxWatcher()
            ctl(Of Button)(frm, "btn152PRINELIN010F010").PerformClick()
            Application.DoEvents()
            Assert.All(w.Texts, Sub(t) Assert.StartsWith("印刷処理が終了", t))
        End Using
        ' The report request must be in PRINT mode, and the Excel slip is written as a separate
        ' .xlsx file.
        Assert.Contains("PRINELIN010R020 PRINT", newRequests(before))
        Assert.Contains(printFiles().Except(before), Function(f) f.EndsWith(".xlsx"))
    End Sub

    ''' <summary>
    ''' A second connection holds an UPDLOCK on the item row inside an open transaction. The lend
    ''' step must report the row as being updated on another terminal and write nothing.
    ''' </summary>
    <Fact>
    Public Sub Lend_ChartHeldByAnotherTerminal_IsNotLent()
        addItem(PT1, 1)
        Dim frm As PRINELIN.PRINELIN010F010 = show(New PRINELIN.PRINELIN010F010)
        tab(frm, "tpg077PRINELIN010F010")
        ctl(Of RadioButton)(frm, "rdo089PRINELIN010F010").Checked = True
        enter(frm, "msk090PRINELIN010F010", PT1)
        ctl(Of Button)(frm, "btn095PRINELIN010F010").PerformClick()
        setCombo(frm, "cmb106PRINELIN010F010", "Q1")
        setCombo(frm, "cmb126PRINELIN010F010", "PRNQ1")
        Using other As New clsDB(clsSysMst.ctlConfigData, False)
            other.ctlTran(clsDB.Enum_TranCtl.tranStart, False)
            other.setSQL("SELECT SERIAL_NO FROM LTI_MNGITEMINFO WITH(UPDLOCK,ROWLOCK) WHERE PATIENT_NO = '" & PT1 & "' AND MNGITEM_CD = 'Q91' AND SERIAL_NO = 1", False)
            other.execNonQuery(False)
            Using w As New MsgBoxWatcher(DialogResult.Yes)
                ctl(Of Button)(frm, "btn139PRINELIN010F010").PerformClick()
                Application.DoEvents()
                Assert.True(w.Saw("他の端末で更新中"), String.Join("|", w.Texts))
            End Using
            ' Rolling back releases the row lock before the checks below.
            other.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
        End Using
        Assert.Empty(query("SELECT * FROM LTI_LENDINFO WHERE PATIENT_NO = '" & PT1 & "'"))
        ' The refused item must keep status 01 (kept).
        Assert.Equal("01", query("SELECT MNGSTATUS_CD FROM LTI_MNGITEMINFO WHERE PATIENT_NO = '" & PT1 & "'")(0)(0))
    End Sub

    <Fact>
    Public Sub Lend_ListReportHasSecondComboName_ListShowsChartWithTwoOpenLendingsOnce()
        addItem(PT2, 1)
        ' Combination names are split by DIV_CD: 1 holds 通常 and 2 holds 至急. The work row must
        ' carry both.
        exec("INSERT INTO LTM_LENDCMB (MNGITEM_CD, DIV_CD, CMB_CD, CMBCNT_NM, CMBCNT_RNM, DSPORDER) VALUES ('Q91', '1', '01', N'通常', N'通', 1)")
        exec("INSERT INTO LTM_LENDCMB (MNGITEM_CD, DIV_CD, CMB_CD, CMBCNT_NM, CMBCNT_RNM, DSPORDER) VALUES ('Q91', '2', '01', N'至急', N'急', 1)")
        exec("UPDATE LTI_MNGITEMINFO SET MNGITEMCMB1 = '01', MNGITEMCMB2 = '01' WHERE PATIENT_NO = '" & PT2 & "'")
        addItem(PT1, 1)
        ' Two unreturned lendings of the same item, with lending serials 1 and 2.
        addLend(PT1, 1, 1, "EQ0000031", Today.AddDays(-5), Today.AddDays(2))
        addLend(PT1, 1, 2, "EQ0000032", Today.AddDays(-1), Today.AddDays(6))
        Dim frm As PRINELIN.PRINELIN010F010 = show(New PRINELIN.PRINELIN010F010)
        tab(frm, "tpg077PRINELIN010F010")
        ctl(Of RadioButton)(frm, "rdo089PRINELIN010F010").Checked = True
        enter(frm, "msk090PRINELIN010F010", PT2)
        ctl(Of Button)(frm, "btn095PRINELIN010F010").PerformClick()
        setCombo(frm, "cmb106PRINELIN010F010", "Q1")
        setCombo(frm, "cmb126PRINELIN010F010", "PRNQ1")
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            ctl(Of Button)(frm, "btn139PRINELIN010F010").PerformClick()
            Application.DoEvents()
        End Using
        Assert.Single(query("SELECT * FROM LTI_LENDINFO WHERE PATIENT_NO = '" & PT2 & "'"))
        ' 貸出一覧（レポート）のワークに選択項目２の名称
        ctl(Of RadioButton)(frm, "rdo146PRINELIN010F010").Checked = True
        ctl(Of Button)(frm, "btn150PRINELIN010F010").PerformClick()
        Dim work As DataRow() = query("SELECT MNGITEMCMB1_NM, MNGITEMCMB2_NM FROM LTW_LENDING_LIST_WORK WHERE PATIENT_NO = '" & PT2 & "'")
        ' The work rows are deleted before the assertion, so they are gone even if it fails;
        ' cleanup does not touch this table.
        exec("DELETE FROM LTW_LENDING_LIST_WORK WHERE PATIENT_NO = '" & PT2 & "'")
        Assert.Equal({"通常|至急"}, work.Select(Function(r) r(0).ToString & "|" & r(1).ToString).ToArray())

        ' 未返却の貸出が２件ある管理物も一覧には１行
        ctl(Of CheckBox)(frm, "chk093PRINELIN010F010").Checked = False
        ' With chk093 cleared, the search by PT1 must show the item once, although it has two open
        ' lendings.
        enter(frm, "msk090PRINELIN010F010", PT1)
        Assert.Single(listRows(frm, "dgv104PRINELIN010F010").Where(Function(r) r("PATIENT_NO").ToString = PT1))
    End Sub

    <Fact>
    Public Sub Return_RecordsBackDateAndRestoresKept_RefusesDateBeforeIssue()
        addItem(PT1, 1)
        addItem(PT1, 2)
        addLend(PT1, 1, 1, "EQ0000011", Today.AddDays(-3), Today.AddDays(4))
        ' Serial 2 is issued two days after the run date, so a return dated today falls before its
        ' issue and must be refused.
        addLend(PT1, 2, 1, "EQ0000011", Today.AddDays(2), Today.AddDays(9))
        Dim frm As PRINELIN.PRINELIN010F010 = show(New PRINELIN.PRINELIN010F010)
        tab(frm, "tpg159PRINELIN010F010")
        ctl(Of RadioButton)(frm, "rdo161PRINELIN010F010").Checked = True
        enter(frm, "msk163PRINELIN010F010", PT1)
        Assert.Equal(2, listRows(frm, "dgv178PRINELIN010F010").Length)
        ctl(Of Button)(frm, "btn169PRINELIN010F010").PerformClick()
        ctl(Of BT_Date)(frm, "dte180PRINELIN010F010").DateValue = Today
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            ctl(Of Button)(frm, "btn187PRINELIN010F010").PerformClick()
            Application.DoEvents()
            Assert.True(w.Saw("返却"), String.Join("|", w.Texts))
        End Using
        Dim lend As DataRow() = query("SELECT SERIAL_NO, BACK_DT FROM LTI_LENDINFO WHERE PATIENT_NO = '" & PT1 & "' ORDER BY SERIAL_NO")
        Assert.Equal(Today, CDate(lend(0)("BACK_DT")))
        Assert.True(IsDBNull(lend(1)("BACK_DT")), "貸出日より前の返却日")
        ' The returned serial 1 goes back to status 01. The refused serial 2 stays at 02.
        Assert.Equal({"01", "02"}, query("SELECT MNGSTATUS_CD FROM LTI_MNGITEMINFO WHERE PATIENT_NO = '" & PT1 & "' ORDER BY SERIAL_NO").Select(Function(r) r(0).ToString).ToArray())
        ' Close throws if no error form opened, so this also checks that the refusal went to the
        ' error list.
        opening(Of PRINELIN.PRINELIN010F100)(frm).Close()
        Application.DoEvents()

        ' 返却一覧（Excel）
        Dim before As HashSet(Of String) = printFiles()
        ctl(Of RadioButton)(frm, "rdo192PRINELIN010F010").Checked = True
        Using w As New MsgBoxWatcher()
            ctl(Of Button)(frm, "btn194PRINELIN010F010").PerformClick()
            Application.DoEvents()
            Assert.All(w.Texts, Sub(t) Assert.StartsWith("印刷処理が終了", t))
        End Using
        Assert.Contains(printFiles().Except(before), Function(f) f.EndsWith(".xlsx"))
    End Sub

    <Fact>
    Public Sub LendUpdate_ChangesPurposeAndExpectedDate_KeepsBlankFields()
        addItem(PT1, 1)
        addLend(PT1, 1, 1, "EQ0000021", Today.AddDays(-1), Today.AddDays(6))
        Dim frm As PRINELIN.PRINELIN010F010 = show(New PRINELIN.PRINELIN010F010)
        tab(frm, "tpg278PRINELIN010F010")
        ctl(Of RadioButton)(frm, "rdo280PRINELIN010F010").Checked = True
        enter(frm, "msk282PRINELIN010F010", PT1)
        Assert.Single(listRows(frm, "dgv297PRINELIN010F010"))
        ctl(Of Button)(frm, "btn288PRINELIN010F010").PerformClick()
        ' Q2 has no lending days, so the expected date typed next is the value that must be saved.
        setCombo(frm, "cmb299PRINELIN010F010", "Q2")
        ctl(Of BT_Date)(frm, "dte313PRINELIN010F010").DateValue = Today.AddDays(30)
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            ctl(Of Button)(frm, "btn332PRINELIN010F010").PerformClick()
            Application.DoEvents()
            Assert.True(w.Saw("貸出更新"), String.Join("|", w.Texts))
        End Using
        Dim lend As DataRow = query("SELECT * FROM LTI_LENDINFO WHERE PATIENT_NO = '" & PT1 & "'")(0)
        Assert.Equal("Q2", lend("LENDAIM_CD"))
        Assert.Equal(Today.AddDays(30), CDate(lend("EXPECTBACK_DT")))
        ' The issue date, borrower and slip were left untouched in the form, so they must stay as
        ' addLend wrote them.
        Assert.Equal(Today.AddDays(-1), CDate(lend("ISSUE_DT")))
        Assert.Equal("試験　係員", lend("BORROWER_NM"))
        Assert.Equal("EQ0000021", lend("SLIP_CD"))
    End Sub

    <Fact>
    Public Sub Update_WritesItemDataOfSelectedCharts()
        addItem(PT1, 1)
        addItem(PT1, 2)
        Dim frm As PRINELIN.PRINELIN010F010 = show(New PRINELIN.PRINELIN010F010)
        tab(frm, "tpg201PRINELIN010F010")
        setCombo(frm, "cmb204PRINELIN010F010", ITEM)
        ctl(Of RadioButton)(frm, "rdo206PRINELIN010F010").Checked = True
        enter(frm, "msk207PRINELIN010F010", PT1)
        Assert.Equal(2, listRows(frm, "dgv220PRINELIN010F010").Length)
        ctl(Of Button)(frm, "btn211PRINELIN010F010").PerformClick()
        ' The values typed here must reach BYOREKI_NO and REMARKS of both selected items.
        ctl(Of TextBox)(frm, "txt223PRINELIN010F010").Text = "A-300"
        ctl(Of TextBox)(frm, "txt259PRINELIN010F010").Text = "更新の備考"
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            ctl(Of Button)(frm, "btn265PRINELIN010F010").PerformClick()
            Application.DoEvents()
            Assert.True(w.Saw("更新"), String.Join("|", w.Texts))
        End Using
        Dim rows As DataRow() = query("SELECT * FROM LTI_MNGITEMINFO WHERE PATIENT_NO = '" & PT1 & "' ORDER BY SERIAL_NO")
        Assert.All(rows, Sub(r) Assert.Equal("A-300", r("BYOREKI_NO")))
        Assert.All(rows, Sub(r) Assert.Equal("更新の備考", r("REMARKS")))
        ' Updating item data must leave the status unchanged.
        Assert.All(rows, Sub(r) Assert.Equal("01", r("MNGSTATUS_CD")))

        ' 更新一覧（レポート）
        Dim before As HashSet(Of String) = printFiles()
        ctl(Of RadioButton)(frm, "rdo269PRINELIN010F010").Checked = True
        ctl(Of Button)(frm, "btn273PRINELIN010F010").PerformClick()
        ' This report is requested in PREVIEW mode, not PRINT.
        Assert.Contains("PRINELIN010R050 PREVIEW", newRequests(before))
    End Sub

    <Fact>
    Public Sub Receive_SetsFirstAndLastReceivingDateAndRecipient()
        addItem(PT1, 1)
        addItem(PT1, 2)
        ' Serial 2 already has a first receiving date, so a search limited to first receiving must
        ' leave it out.
        exec("UPDATE LTI_MNGITEMINFO SET FIRSTRECEIVING_DT = '2001-04-01' WHERE PATIENT_NO = '" & PT1 & "' AND SERIAL_NO = 2")
        Dim frm As PRINELIN.PRINELIN010F010 = show(New PRINELIN.PRINELIN010F010)
        tab(frm, "tpg400PRINELIN010F010")
        ' 番号なし・管理物だけで、受領できるもの（初回受領のみ）を検索：受領済の 2 は出ない
        ctl(Of CheckBox)(frm, "chk402PRINELIN010F010").Checked = True
        setCombo(frm, "cmb403PRINELIN010F010", ITEM)
        ctl(Of CheckBox)(frm, "chk491PRINELIN010F010").Checked = True
        ctl(Of RadioButton)(frm, "rdo489PRINELIN010F010").Checked = True
        ctl(Of RadioButton)(frm, "rdo405PRINELIN010F010").Checked = True
        Using New MsgBoxWatcher()
            ' An empty number searches by item type only. The watcher takes any message this
            ' raises.
            enter(frm, "msk407PRINELIN010F010", "")
        End Using
        Assert.Single(listRows(frm, "dgv420PRINELIN010F010"))
        ctl(Of Button)(frm, "btn410PRINELIN010F010").PerformClick()
        ctl(Of BT_Date)(frm, "dte452PRINELIN010F010").DateValue = Today
        setCombo(frm, "cmb456PRINELIN010F010", "PRNQ1")
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            ctl(Of Button)(frm, "btn476PRINELIN010F010").PerformClick()
            Application.DoEvents()
            Assert.True(w.Saw("受領"), String.Join("|", w.Texts))
        End Using
        Dim r As DataRow = query("SELECT * FROM LTI_MNGITEMINFO WHERE PATIENT_NO = '" & PT1 & "' AND SERIAL_NO = 1")(0)
        ' Receiving the item for the first time sets both the first and the last receiving date to
        ' the same day.
        Assert.Equal(Today, CDate(r("FIRSTRECEIVING_DT")))
        Assert.Equal(Today, CDate(r("LASTRECEIVING_DT")))
        Assert.Equal("PRNQ1", r("RECIPIENT_CD"))

        ' 受領一覧（レポート）
        Dim before As HashSet(Of String) = printFiles()
        ctl(Of RadioButton)(frm, "rdo480PRINELIN010F010").Checked = True
        ctl(Of Button)(frm, "btn483PRINELIN010F010").PerformClick()
        Assert.Contains("PRINELIN010R060 PREVIEW", newRequests(before))
    End Sub

    <Fact>
    Public Sub Receive_MultipleItemKinds_SetsCommonDateAndRecipientOnEach()
        ' Item type Q92 is outside what cleanup removes, so the Finally block deletes its rows and
        ' masters.
        Try
            exec("INSERT INTO LTM_MNGITEM (MNGITEM_CD, MNGITEM_NM, MNGITEM_RNM, DIV1TEXT_FLG, DIV2TEXT_FLG, DSPORDER, FIXED_CD1) VALUES ('Q92', N'試験フィルム', N'試フ', '1', '1', 2, '0')")
            exec("INSERT INTO LTM_MNGITEMMNGSTATUS (MNGITEM_CD, MNGSTATUS_CD, MNGSTATUS_NM, MNGSTATUS_RNM, DSPORDER, FIXED_CD1, FIXED_CD2, FIXED_CD3) VALUES ('Q92', '01', N'保管中', N'保管', 1, '1', '0', '1')")
            addItem(PT1, 1)
            ' Inserted directly, because addItem always uses item type Q91.
            exec("INSERT INTO LTI_MNGITEMINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, BYOREKI_NO, MNGSTATUS_CD, KEEPLCT_CD) VALUES ('" & PT1 & "', 'Q92', 1, 'F1', '01', 'Q01')")
            Dim frm As PRINELIN.PRINELIN010F010 = show(New PRINELIN.PRINELIN010F010)
            tab(frm, "tpg400PRINELIN010F010")
            ctl(Of CheckBox)(frm, "chk402PRINELIN010F010").Checked = False
            ctl(Of RadioButton)(frm, "rdo405PRINELIN010F010").Checked = True
            enter(frm, "msk407PRINELIN010F010", PT1)
            Assert.Equal(2, listRows(frm, "dgv420PRINELIN010F010").Length)
            ' 管理物が複数：１件ごとの入力欄は使えず、共通の受領日・受領者で受領する
            Assert.False(ctl(Of GroupBox)(frm, "grp421PRINELIN010F010").Enabled)
            ctl(Of Button)(frm, "btn410PRINELIN010F010").PerformClick()
            ctl(Of BT_Date)(frm, "dte462PRINELIN010F010").DateValue = Today
            setCombo(frm, "cmb464PRINELIN010F010", "PRNQ1")
            Using w As New MsgBoxWatcher(DialogResult.Yes)
                ctl(Of Button)(frm, "btn476PRINELIN010F010").PerformClick()
                Application.DoEvents()
                Assert.True(w.Saw("受領"), String.Join("|", w.Texts))
            End Using
            Dim rows As DataRow() = query("SELECT * FROM LTI_MNGITEMINFO WHERE PATIENT_NO = '" & PT1 & "' ORDER BY MNGITEM_CD")
            Assert.Equal(2, rows.Length)
            ' Both item types must get the shared date and recipient.
            Assert.All(rows, Sub(r) Assert.Equal(Today, CDate(r("LASTRECEIVING_DT"))))
            Assert.All(rows, Sub(r) Assert.Equal("PRNQ1", r("RECIPIENT_CD")))

            ' 一括受入一覧（レポート）
            Dim before As HashSet(Of String) = printFiles()
            ctl(Of RadioButton)(frm, "rdo480PRINELIN010F010").Checked = True
            ctl(Of Button)(frm, "btn483PRINELIN010F010").PerformClick()
            ' With several item types, the report is R061 instead of the R060 used for a single
            ' type.
            Assert.Contains("PRINELIN010R061 PREVIEW", newRequests(before))
        Finally
            exec("DELETE FROM LTI_MNGITEMINFO WHERE MNGITEM_CD = 'Q92'")
            exec("DELETE FROM LTM_MNGITEMMNGSTATUS WHERE MNGITEM_CD = 'Q92'")
            exec("DELETE FROM LTM_MNGITEM WHERE MNGITEM_CD = 'Q92'")
        End Try
    End Sub

    ''' <summary>一覧のセルをクリック（CellClick と CellContentClick）</summary>
    Private Shared Sub clickCell(ByVal dgv As DataGridView, ByVal col As Integer, ByVal row As Integer)
        ' The current cell is set first, then the protected OnCellClick and OnCellContentClick are
        ' called through reflection, in that order, with the same arguments.
        dgv.CurrentCell = dgv.Rows(row).Cells(col)
        Dim e As New DataGridViewCellEventArgs(col, row)
        For Each m As String In {"OnCellClick", "OnCellContentClick"}
            GetType(DataGridView).GetMethod(m, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dgv, New Object() {e})
        Next
        Application.DoEvents()
    End Sub

    Private Shared Function rowOf(ByVal dgv As DataGridView, ByVal column As String, ByVal value As String) As Integer
        ' Values are compared as text. First throws if no row matches.
        Return dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CType(r.DataBoundItem, DataRowView).Row(column).ToString = value).Index
    End Function

    <Fact>
    Public Sub DetailSearch_F020_FillsLendListAndReminderList()
        addItem(PT1, 1)
        addItem(PT2, 1)
        addLend(PT2, 1, 1, "E0105-0041", #5/1/2001#, #5/8/2001#)

        ' 貸出タブの詳細条件：患者番号
        Dim frm As PRINELIN.PRINELIN010F010 = show(New PRINELIN.PRINELIN010F010)
        tab(frm, "tpg077PRINELIN010F010")
        ' The same detail-condition form is opened from both screens, and the same button in it
        ' runs the search.
        Dim f020 As PRINELIN.PRINELIN010F020 = child(Of PRINELIN.PRINELIN010F020)(frm, "btn092PRINELIN010F010")
        ctl(Of CheckBox)(f020, "chk003PRINELIN010F020").Checked = True
        ctl(Of MaskedTextBox)(f020, "msk004PRINELIN010F020").Text = PT1
        ctl(Of Button)(f020, "btn006PRINELIN000F010").PerformClick()
        Application.DoEvents()
        Assert.Equal({PT1}, listRows(frm, "dgv104PRINELIN010F010").Select(Function(r) r("PATIENT_NO").ToString).ToArray())
        ' The closed form is disposed, so Dispose skips it later.
        frm.Close()
        Application.DoEvents()

        ' 返却督促の詳細条件：伝票番号
        Dim urge As PRINELIN.PRINELIN020F010 = show(New PRINELIN.PRINELIN020F010)
        f020 = child(Of PRINELIN.PRINELIN010F020)(urge, "btn019PRINELIN020F010")
        ctl(Of CheckBox)(f020, "chk049PRINELIN010F020").Checked = True
        ctl(Of MaskedTextBox)(f020, "msk050PRINELIN010F020").Text = "E0105-0041"
        ctl(Of Button)(f020, "btn006PRINELIN000F010").PerformClick()
        Application.DoEvents()
        Assert.Equal({PT2}, listRows(urge, "dgv035PRINELIN020F010").Select(Function(r) r("PATIENT_NO").ToString).ToArray())
    End Sub

    <Fact>
    Public Sub Prepare_F120ListsSlipsAndF130ShowsItsCharts()
        addItem(PT1, 1)
        ' The slip R0101-9101 matches the one that cleanup deletes.
        exec("INSERT INTO LTI_LENDPREPARE (SLIP_CD, RESULT_DT, RESULTUSER_CD) VALUES ('R0101-9101', '" & Today.ToString("yyyy-MM-dd") & "', 'PRNQ1')")
        exec("INSERT INTO LTI_LENDPREPARE_DETAIL (SLIP_CD, PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDAIM_CD, LCT_CD, LCT_NM, APPOINTMENT_DT, DEL_FLG) VALUES ('R0101-9101', '" & PT1 & "', 'Q91', 1, 'Q1', 'Q01', N'試験外来室', '" & Today.ToString("yyyy-MM-dd") & "', '0')")
        Dim f120 As PRINELIN.PRINELIN010F120 = show(New PRINELIN.PRINELIN010F120)
        ctl(Of RadioButton)(f120, "rdo003PRINELIN010F120").Checked = True
        Application.DoEvents()
        Dim slips As DataGridView = ctl(Of DataGridView)(f120, "dgv004PRINELIN010F120")
        Dim i As Integer = rowOf(slips, "SLIP_CD", "R0101-9101")
        ' MEISAICNT must count the single detail row inserted above.
        Assert.Equal("1", CType(slips.Rows(i).DataBoundItem, DataRowView).Row("MEISAICNT").ToString)
        clickCell(slips, 0, i)
        ' Clicking the slip must open F130 owned by F120 and listing PT1.
        Dim f130 As PRINELIN.PRINELIN010F130 = opening(Of PRINELIN.PRINELIN010F130)(f120)
        Assert.Equal({PT1}, listRows(f130, "dgv008PRINELIN010F130").Select(Function(r) r("PATIENT_NO").ToString).ToArray())
    End Sub

End Class

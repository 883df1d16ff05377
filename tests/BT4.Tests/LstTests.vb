Imports System.IO
Imports ClosedXML.Excel

''' <summary>
''' 003_LST：統計表選択（LST010F010）。画面はメニューと同じく setParam（8引数）→ Show で開く。
''' テストの貸出データ：管理物 TL1、貸出目的 Q7・Q8（Q9 は目的マスタに無い）、職員部門 TL1・TL2（TL2 は貸出なし）、
''' 職員 TLSTS1・TLSTS2（部門 TL1。借用者 TLSTX は職員マスタに無い）、患者番号 TLST…、日付は 1996 年。
'''   貸出1 TLST1 Q7 1996/03/04 未返却 借用 TLSTS1 貸出係 TLSTS2
'''   貸出2 TLST2 Q8 1996/03/20 返却 1996/03/25 借用 TLSTS2 貸出係 TLSTS1 返却係 TLSTS2
'''   貸出3 TLST3 Q7 1996/05/10 未返却 借用 TLSTX 貸出係 TLSTS1
'''   貸出4 TLST1 Q9 1996/05/11 未返却 借用 TLSTS1 貸出係 TLSTS1
'''   管理物の受入：TLST1・TLST2 は TLSTS1、TLST3 は TLSTS2（1996/02）
''' ログインユーザは TLSTU（統計の個別設定の権限 DETAIL_FLG 3 桁目）。プレビュー・印刷・Excel 出力は Excel の代役が
''' 印刷フォルダーに置くブックの写しで確かめる。
''' </summary>
<Collection("XSY")>
Public Class LstTests
    Implements IDisposable

    ''' <summary>
    ''' Login code passed to setLoginUser. cleanup and the seeded XTM_USER row key on it, and saved
    ''' settings are expected to carry it as LASTUPDUSER_CD.
    ''' </summary>
    Private Const USER_CD As String = "TLSTU"
    ''' <summary>
    ''' Every form opened through showLst. Dispose closes them newest first.
    ''' </summary>
    Private ReadOnly opened As New List(Of Form)
    ''' <summary>
    ''' Workbooks and CSV files produced during a test. newPrintFile and the CSV test add to this
    ''' list, and Dispose deletes each one, so output files last only as long as one test.
    ''' </summary>
    Private ReadOnly madeFiles As New List(Of String)

    ''' <summary>
    ''' Runs once for the class, before any instance. It loads the configuration that every clsDB
    ''' connection and the print folder path below read.
    ''' </summary>
    Shared Sub New()
        clsSysMst.ctlConfigData = New clsConfig().getConfig
    End Sub

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from the same seeded rows.
    ''' </summary>
    Public Sub New()
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            clsSysMst.ctlEnvData = New clsEnv().getEnv(db)
        End Using
        ' Leftovers go first, so the seed rows below don't meet rows with the same keys from an
        ' earlier run that stopped before Dispose.
        cleanup()
        ' The settings test changes this DETAIL_FLG to '000' and back to '001' to take the edit
        ' right away and give it back.
        exec("INSERT INTO XTM_USER (USER_CD, DETAIL_FLG) VALUES ('TLSTU', '001')")
        exec("INSERT INTO LTM_MNGITEM (MNGITEM_CD, MNGITEM_NM, MNGITEM_RNM, DSPORDER) VALUES ('TL1', N'統計試験物', N'統試', 9991)")
        exec("INSERT INTO LTM_LENDAIM (LENDAIM_CD, LENDAIM_NM, LENDAIM_RNM, DSPORDER) VALUES ('Q7', N'統計試験目的甲', N'甲', 9991)")
        exec("INSERT INTO LTM_LENDAIM (LENDAIM_CD, LENDAIM_NM, LENDAIM_RNM, DSPORDER) VALUES ('Q8', N'統計試験目的乙', N'乙', 9992)")
        exec("INSERT INTO XTM_STAFFDIV (STAFFDIV_CD, STAFFDIV_NM, DSPORDER) VALUES ('TL1', N'統計試験部門', 9991)")
        exec("INSERT INTO XTM_STAFFDIV (STAFFDIV_CD, STAFFDIV_NM, DSPORDER) VALUES ('TL2', N'統計試験空部門', 9992)")
        exec("INSERT INTO XTM_STAFF (STAFF_CD, STAFF_NM, STAFFDIV_CD, DSPORDER) VALUES ('TLSTS1', N'統計試験一', 'TL1', 9991)")
        exec("INSERT INTO XTM_STAFF (STAFF_CD, STAFF_NM, STAFFDIV_CD, DSPORDER) VALUES ('TLSTS2', N'統計試験二', 'TL1', 9992)")
        exec("INSERT INTO LTI_MNGITEMINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, BYOREKI_NO, FIRSTRECEIVING_DT, RECIPIENT_CD) VALUES ('TLST1', 'TL1', 1, 'B1', '1996-02-01', 'TLSTS1')")
        exec("INSERT INTO LTI_MNGITEMINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, BYOREKI_NO, FIRSTRECEIVING_DT, RECIPIENT_CD) VALUES ('TLST2', 'TL1', 1, 'B2', '1996-02-02', 'TLSTS1')")
        exec("INSERT INTO LTI_MNGITEMINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, BYOREKI_NO, FIRSTRECEIVING_DT, RECIPIENT_CD) VALUES ('TLST3', 'TL1', 1, 'B3', '1996-02-03', 'TLSTS2')")
        ' Argument order is patient, lend serial, slip, aim, issue date, return date or Nothing,
        ' borrower, lend clerk, return clerk. A Nothing return date makes a lending unreturned,
        ' which the unreturned-only reports and the 貸出中のみ option count on. Lending 4 reuses
        ' patient TLST1 with lend serial 2, so its key differs from lending 1.
        insLend("TLST1", 1, "S1", "Q7", "1996-03-04", Nothing, "TLSTS1", "TLSTS2", Nothing)
        insLend("TLST2", 1, "S2", "Q8", "1996-03-20", "1996-03-25", "TLSTS2", "TLSTS1", "TLSTS2")
        insLend("TLST3", 1, "S3", "Q7", "1996-05-10", Nothing, "TLSTX", "TLSTS1", Nothing)
        insLend("TLST1", 2, "S4", "Q9", "1996-05-11", Nothing, "TLSTS1", "TLSTS1", Nothing)
        ' Runs last, after the user row exists. The 20-character flag string is passed as is.
        clsSysMst.setLoginUser(USER_CD, "統計試験", New String("1"c, 20), Now, Now)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Walks backwards, so forms opened later are closed before the forms opened earlier.
        For i As Integer = opened.Count - 1 To 0 Step -1
            If Not opened(i).IsDisposed Then opened(i).Close()
        Next
        ' Lets the close messages run before the rows the forms read are deleted.
        Application.DoEvents()
        cleanup()
        ' A file is deleted only if it still exists, so a file that was never written does not
        ' throw.
        For Each f As String In madeFiles
            If File.Exists(f) Then File.Delete(f)
        Next
    End Sub

#Region "補助・データ"
    Private Shared Sub cleanup()
        ' Each WHERE matches exactly the keys the seed writes. The per-user rows under TLSTU are
        ' also removed, including the statistics definitions that the settings, first and Excel
        ' tests insert or save.
        exec("DELETE FROM LTI_LENDINFO WHERE PATIENT_NO LIKE 'TLST%'")
        exec("DELETE FROM LTI_MNGITEMINFO WHERE PATIENT_NO LIKE 'TLST%'")
        exec("DELETE FROM XTM_STAFF WHERE STAFF_CD IN ('TLSTS1', 'TLSTS2')")
        exec("DELETE FROM XTM_STAFFDIV WHERE STAFFDIV_CD IN ('TL1', 'TL2')")
        exec("DELETE FROM LTM_LENDAIM WHERE LENDAIM_CD IN ('Q7', 'Q8')")
        exec("DELETE FROM LTM_MNGITEM WHERE MNGITEM_CD = 'TL1'")
        exec("DELETE FROM XTI_LASTVALUE WHERE USER_CD = 'TLSTU'")
        exec("DELETE FROM XTM_USER WHERE USER_CD = 'TLSTU'")
        exec("DELETE FROM MTM_STATISTICS_DEFINITION WHERE LASTUPDUSER_CD = 'TLSTU'")
    End Sub

    Private Shared Sub insLend(ByVal patientNo As String, ByVal lendSerialNo As Integer, ByVal slipCd As String, ByVal lendAimCd As String,
                               ByVal issueDt As String, ByVal backDt As String, ByVal borrowerCd As String, ByVal lendClerkCd As String, ByVal backClerkCd As String)
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQL("INSERT INTO LTI_LENDINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO, SLIP_CD, LENDAIM_CD, ISSUE_DT, BACK_DT, BORROWER_CD, TAKER_CD, LENDCLERK_CD, BACKCLERK_CD) " &
                      "VALUES (@PATIENT_NO, 'TL1', 1, @LENDSERIAL_NO, @SLIP_CD, @LENDAIM_CD, @ISSUE_DT, @BACK_DT, @BORROWER_CD, @BORROWER_CD, @LENDCLERK_CD, @BACKCLERK_CD)")
            ' Every parameter is declared with its type before any value is set.
            db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
            db.setParam("@LENDSERIAL_NO", clsDB.Enum_dbType.INTEGER)
            db.setParam("@SLIP_CD", clsDB.Enum_dbType.STRING)
            db.setParam("@LENDAIM_CD", clsDB.Enum_dbType.STRING)
            db.setParam("@ISSUE_DT", clsDB.Enum_dbType.DATE)
            db.setParam("@BACK_DT", clsDB.Enum_dbType.DATE)
            db.setParam("@BORROWER_CD", clsDB.Enum_dbType.STRING)
            db.setParam("@LENDCLERK_CD", clsDB.Enum_dbType.STRING)
            db.setParam("@BACKCLERK_CD", clsDB.Enum_dbType.STRING)
            db.setVal("@PATIENT_NO", patientNo)
            db.setVal("@LENDSERIAL_NO", lendSerialNo, False)
            db.setVal("@SLIP_CD", slipCd)
            db.setVal("@LENDAIM_CD", lendAimCd)
            ' Dates arrive as strings such as "1996-03-04" and are converted with CDate before
            ' being bound as DATE.
            db.setVal("@ISSUE_DT", CDate(issueDt))
            ' The one-argument setVal is used when there is no return date. Lending 2 is the only
            ' lending with both a return date and a return clerk.
            If backDt Is Nothing Then db.setVal("@BACK_DT") Else db.setVal("@BACK_DT", CDate(backDt))
            db.setVal("@BORROWER_CD", borrowerCd)
            db.setVal("@LENDCLERK_CD", lendClerkCd)
            If backClerkCd Is Nothing Then db.setVal("@BACKCLERK_CD") Else db.setVal("@BACKCLERK_CD", backClerkCd)
            db.execNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Row type for execQuery in definition. Its public fields are named after the selected columns
    ''' and stay Nothing until filled.
    ''' </summary>
    Public Class datDef
        Public LEDGERSHEET_TITLE As String = Nothing
        Public ZEROLINE_DSP As String = Nothing
        Public LASTUPDUSER_CD As String = Nothing
    End Class

    ''' <summary>統計定義マスタの行（無ければ Nothing）</summary>
    Private Shared Function definition(ByVal cd As String) As datDef
        ' execQuery adds one datDef to this list for each result row.
        Dim lst As New ArrayList
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            ' cd is concatenated without quotes, so it must be a numeric literal such as
            ' "8000003011".
            db.setSQL("SELECT LEDGERSHEET_TITLE, ZEROLINE_DSP, LASTUPDUSER_CD FROM MTM_STATISTICS_DEFINITION WHERE DEFINITION_CD = " & cd)
            db.execQuery(GetType(datDef), lst)
        End Using
        ' Only the first row is used. A missing definition returns Nothing, and reading a field of
        ' it then throws.
        Return If(lst.Count = 0, Nothing, CType(lst(0), datDef))
    End Function

    Private Shared Function printFiles() As String()
        ' A print folder that does not exist yet counts as empty, so a snapshot taken before the
        ' first output still works.
        Dim dir As String = clsSysMst.ctlConfigData.PrintDir
        Return If(Directory.Exists(dir), Directory.GetFiles(dir), New String() {})
    End Function

    ''' <summary>手順の後に印刷フォルダーに増えた、名前が suffix で終わるブック（1 冊）</summary>
    Private Function newPrintFile(ByVal before As String(), ByVal suffix As String) As String
        ' Compares full paths with the snapshot taken before the step. Single fails the test when
        ' no new file ends with suffix, or when two or more do.
        Dim f As String = printFiles().Except(before).Single(Function(p) p.EndsWith(suffix))
        ' Registered here so Dispose deletes the file even when a later assertion fails.
        madeFiles.Add(f)
        Return f
    End Function

    Private Shared Function openBook(ByVal path As String) As XLWorkbook
        ' The bytes are read in one call and the workbook is loaded from memory, so the file is
        ' not held open and Dispose can delete it.
        Using ms As New MemoryStream(File.ReadAllBytes(path))
            Return New XLWorkbook(ms)
        End Using
    End Function

    ''' <summary>
    ''' 定型書式の表（縦軸名 → 見出し → 値）。見出しは 5 行目（業務量は 5 行目の管理物名と 6 行目の種類を "名/種類"）。
    ''' </summary>
    Private Shared Function grid(ByVal ws As IXLWorksheet, ByVal business As Boolean) As Dictionary(Of String, Dictionary(Of String, String))
        ' Maps a column number to its header key. It starts at column 2 because column 1 holds the
        ' row names.
        Dim heads As New Dictionary(Of Integer, String)
        Dim lastHead As String = Nothing
        For c As Integer = 2 To ws.LastColumnUsed().ColumnNumber
            ' A blank row-5 cell keeps the previous header, so a heading spans the columns after
            ' it. In the business layout, "統計試験物" over row-6 cells 新規作成, 貸出 and 返却 gives keys
            ' "統計試験物/新規作成", "統計試験物/貸出" and "統計試験物/返却".
            If ws.Cell(5, c).GetFormattedString() <> "" Then lastHead = ws.Cell(5, c).GetFormattedString()
            heads(c) = If(business, lastHead & "/" & ws.Cell(6, c).GetFormattedString(), lastHead)
        Next
        Dim ret As New Dictionary(Of String, Dictionary(Of String, String))
        ' Data begins right under the headings: row 6 normally, or row 7 when the business layout
        ' adds its second heading row.
        Dim r As Integer = If(business, 7, 6)
        ' Reads down to the first blank name in column 1. Values stay formatted strings, so the
        ' tests compare "4", not 4.
        Do While ws.Cell(r, 1).GetFormattedString() <> ""
            Dim row As New Dictionary(Of String, String)
            For Each h In heads
                row(h.Value) = ws.Cell(r, h.Key).GetFormattedString()
            Next
            ' A repeated row name overwrites the earlier row.
            ret(ws.Cell(r, 1).GetFormattedString()) = row
            r += 1
        Loop
        Return ret
    End Function
#End Region

#Region "補助・画面"
    ''' <summary>メニューと同じ手順（setParam 8引数 → Show）で統計表選択を開く。</summary>
    Private Function showLst() As LST.LST010F010
        ' Registered before setParam and Show, so Dispose still closes the form if opening throws.
        Dim frm As New LST.LST010F010
        opened.Add(frm)
        ' The callback does nothing, so calls the form makes through it have no effect on the
        ' test.
        frm.setParam(Nothing, New Action(Of Integer, Integer)(Sub(r, c)
                                                                  End Sub), 0, 0, "統計", "統計表選択", 3, "統計")
        frm.Show()
        ' Pumps messages so the form's load handlers have run before the caller reads controls.
        Application.DoEvents()
        Return frm
    End Function

    Private Shared Sub click(ByVal frm As Form, ByVal name As String)
        ' Button.PerformClick raises Click only when the button can be selected, so clicking a
        ' disabled button does nothing.
        ctl(Of Button)(frm, name).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>帳票を選び、対象物 TL1 と 1996 年の期間を入れる。</summary>
    Private Shared Sub setCondition(ByVal frm As LST.LST010F010, ByVal rdoName As String)
        ' The radio button is checked and messages are pumped first, so the form applies the
        ' chosen report's defaults before the conditions below are set.
        ctl(Of RadioButton)(frm, rdoName).Checked = True
        Application.DoEvents()
        Call New XSP.clsCom().setComboValue(ctl(Of BT_MultiComboBox)(frm, "cmb003LST010F010"), "TL1")
        ' Both ranges cover all of 1996. dte007 and dte009 are the lending-date From and To, and
        ' dte039 is the base-date From used by the business report, as the condition test's error
        ' texts show.
        ctl(Of BT_Date)(frm, "dte007LST010F010").DateValue = New Date(1996, 1, 1)
        ctl(Of BT_Date)(frm, "dte009LST010F010").DateValue = New Date(1996, 12, 31)
        ctl(Of BT_Date)(frm, "dte039LST010F010").DateValue = New Date(1996, 1, 1)
        ctl(Of BT_Date)(frm, "dte041LST010F010").DateValue = New Date(1996, 12, 31)
    End Sub

    ''' <summary>プレビューして、印刷フォルダーに置かれたブックの書式シートを返す。</summary>
    Private Function preview(ByVal frm As LST.LST010F010) As IXLWorksheet
        ' The snapshot is taken before the click, so only the workbook from this preview is picked
        ' up.
        Dim before As String() = printFiles()
        Using w As New MsgBoxWatcher()
            click(frm, "btn004LST000F010")
            ' Any message during preview, such as E0004, fails here.
            Assert.Empty(w.Texts)
        End Using
        ' The preview workbook must hold exactly one sheet, or Single fails.
        Return openBook(newPrintFile(before, "_プレビュー.xlsx")).Worksheets.Single()
    End Function

    ''' <summary>ボタンを押し、表示されたメッセージを返す。</summary>
    Private Shared Function press(ByVal frm As Form, ByVal name As String, ParamArray answers() As DialogResult) As List(Of String)
        ' The given answers go to the watcher and serve the dialogs the click raises.
        Using w As New MsgBoxWatcher(answers)
            click(frm, name)
            ' Texts is read before the watcher is disposed. The input-error list is a form, not a
            ' message, so it shows up through takeErrList instead.
            Return w.Texts
        End Using
    End Function

    ''' <summary>入力エラー一覧（XCM020F010）の「項目：エラー内容」を返し、一覧を閉じる。</summary>
    Private Shared Function takeErrList() As String()
        ' Matched by Name or by type name. Single fails if the list is not open or is open twice.
        Dim errFrm As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "XCM020F010" OrElse f.GetType().Name = "XCM020F010")
        ' Cells 1 and 2 hold the item and the error text, joined with a full-width colon, for
        ' example "帳票タイトル：" followed by the E0001 text.
        Dim items As String() = ctl(Of DataGridView)(errFrm, "dgv002XCM020F010").Rows.Cast(Of DataGridViewRow) _
            .Select(Function(r) CStr(r.Cells(1).Value) & "：" & CStr(r.Cells(2).Value)).ToArray()
        ' Closed here, so a later takeErrList finds only the next list.
        errFrm.Close()
        Application.DoEvents()
        Return items
    End Function

    ''' <summary>
    ''' フォルダーの選択ダイアログ（Mono の FolderBrowserDialog、一覧 TreeView と OK ボタンを持つ画面）が出たら、
    ''' 初めのフォルダーのまま OK で閉じる。
    ''' </summary>
    Private NotInheritable Class FolderDialogOk
        Implements IDisposable
        ''' <summary>
        ''' A Windows Forms timer ticks on the UI thread, so it also fires inside the modal loop of
        ''' a dialog that blocks press.
        ''' </summary>
        Private ReadOnly tmr As New Timer With {.Interval = 100}
        ''' <summary>
        ''' Set when OK has been clicked, so the test can tell that the dialog really appeared.
        ''' </summary>
        Public Shown As Boolean = False
        Public Sub New()
            AddHandler tmr.Tick, AddressOf onTick
            tmr.Start()
        End Sub
        Private Sub onTick(sender As Object, e As EventArgs)
            ' Iterates over a copy, because clicking OK closes the dialog and changes OpenForms.
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                ' Any visible form with a TreeView anywhere in its control tree and a button
                ' labeled "OK" is confirmed.
                If f.Visible AndAlso allControls(f).OfType(Of TreeView).Any() Then
                    Dim ok As Button = allControls(f).OfType(Of Button).FirstOrDefault(Function(b) b.Text = "OK")
                    If ok IsNot Nothing Then
                        Shown = True
                        ok.PerformClick()
                    End If
                End If
            Next
        End Sub
        ''' <summary>
        ''' Depth-first: each control comes before all of its descendants.
        ''' </summary>
        Private Shared Function allControls(ByVal parent As Control) As IEnumerable(Of Control)
            Dim lst As New List(Of Control)
            For Each c As Control In parent.Controls
                lst.Add(c)
                lst.AddRange(allControls(c))
            Next
            Return lst
        End Function
        ''' <summary>
        ''' Stops polling so the timer does not keep clicking in later tests.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            tmr.Stop()
            tmr.Dispose()
        End Sub
    End Class
#End Region

#Region "業務"
    ''' <summary>帳票の選択：縦軸・横軸の見出しと、統計定義マスタの初期値（"10"）、保存した個別設定（"11"）が優先。</summary>
    <Fact>
    Public Sub Lst010_ChoosingAReportType_ShowsItsAxesAndLoadsItsSettings_TheSavedRowWins()
        Dim frm As LST.LST010F010 = showLst()
        Dim expected As String()() = {
            New String() {"rdo021LST010F010", "借用者部門", "貸出目的", "借用者部門別・貸出目的別・貸出件数"},
            New String() {"rdo023LST010F010", "貸出目的", "貸出月", "貸出目的別・貸出月別・貸出件数"},
            New String() {"rdo033LST010F010", "借用者部門", "貸出月", "借用者部門別・貸出月別・未返却件数"},
            New String() {"rdo035LST010F010", "借用者", "貸出月", "借用者別・貸出月別・未返却件数"},
            New String() {"rdo042LST010F010", "業務量統計", "", "業務量統計"}}
        ' With no saved definition row, each report shows its initial axis labels and title, the
        ' template 汎用.xls and the sheet データ.
        For Each e As String() In expected
            ctl(Of RadioButton)(frm, e(0)).Checked = True
            Application.DoEvents()
            Assert.True(ctl(Of RadioButton)(frm, e(0)).Checked)
            Assert.Equal(e(1), ctl(Of Label)(frm, "lbl044LST010F010").Text)
            Assert.Equal(e(2), ctl(Of Label)(frm, "lbl046LST010F010").Text)
            Assert.Equal(e(3), ctl(Of BT_TextBox)(frm, "txt051LST010F010").Text)
            Assert.Equal("汎用.xls", ctl(Of BT_TextBox)(frm, "txt062LST010F010").Text)
            Assert.Equal("データ", ctl(Of BT_MultiComboBox)(frm, "cmb065LST010F010").Text)
            '業務量統計だけ CSV 出力はできない
            Assert.Equal(e(0) <> "rdo042LST010F010", ctl(Of Button)(frm, "btn007LST000F010").Enabled)
        Next

        ' Inserted while the form is already open. Its values show up on the next selection, so
        ' the form rereads the definition each time a report is chosen.
        exec("INSERT INTO MTM_STATISTICS_DEFINITION (DEFINITION_CD, LEDGERSHEET_TITLE, FILE_NM, SHEET_NM, DSPORDER, ZEROLINE_DSP, RNM_DSP, LASTUPDUSER_CD) " &
             "VALUES (8000002011, N'試験保存', N'汎用.xls', N'パラメータ', 2, '0', '1', 'TLSTU')")
        ' rdo042 was checked last in the loop, so checking rdo023 raises its change again.
        ctl(Of RadioButton)(frm, "rdo023LST010F010").Checked = True
        Application.DoEvents()
        Assert.Equal("試験保存", ctl(Of BT_TextBox)(frm, "txt051LST010F010").Text)
        Assert.Equal("パラメータ", ctl(Of BT_MultiComboBox)(frm, "cmb065LST010F010").Text)
        ' The combos follow the inserted row: ZEROLINE_DSP '0' in cmb053, RNM_DSP '1' in cmb056
        ' and DSPORDER 2 in cmb059.
        Assert.Equal("0", ctl(Of BT_MultiComboBox)(frm, "cmb053LST010F010").Text)
        Assert.Equal("1", ctl(Of BT_MultiComboBox)(frm, "cmb056LST010F010").Text)
        Assert.Equal("2", ctl(Of BT_MultiComboBox)(frm, "cmb059LST010F010").Text)
    End Sub

    ''' <summary>管理物の選択：一覧から選ぶと名称が出る。「対象物」ボタンの管理物検索で選んで確定すると一覧に入る。</summary>
    <Fact>
    Public Sub Lst010_ManagedItem_IsChosenInTheComboOrThroughTheItemSearch()
        Dim frm As LST.LST010F010 = showLst()
        Dim cmb As BT_MultiComboBox = ctl(Of BT_MultiComboBox)(frm, "cmb003LST010F010")
        cmb.SelectedValue = "TL1"
        Assert.Equal("統計試験物", ctl(Of Label)(frm, "lbl004LST010F010").Text)
        ' Cleared, so the TL1 asserted later can only come from the search dialog.
        cmb.SelectedIndex = -1

        click(frm, "btn66LST010F010")
        Dim dlg As XSP.XSP240F010 = Application.OpenForms.OfType(Of XSP.XSP240F010)().Single()
        Dim dgv As DataGridView = ctl(Of DataGridView)(dlg, "dgv005XSP240F010")
        ' Moves the current cell to the TL1 row in the code column before confirming.
        dgv.CurrentCell = dgv.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("c01005XSP240F010").Value) = "TL1").Cells("c01005XSP240F010")
        dlg.F7KeyProc()
        Application.DoEvents()

        ' The dialog counts as dismissed whether it was closed or only hidden.
        Assert.True(dlg.IsDisposed OrElse Not dlg.Visible)
        Assert.Equal("TL1", cmb.Text)
        Assert.Equal("統計試験物", ctl(Of Label)(frm, "lbl004LST010F010").Text)
    End Sub

    ''' <summary>
    ''' 個別設定：「修正」は権限（EditStatistics）が要る。保存は利用者の行（"11"）を書き、取消・初期化は変更があれば
    ''' Q0001 で確かめる（取消は前の値、初期化は初期値 "10" に戻す）。空欄の保存は E0001。
    ''' </summary>
    <Fact>
    Public Sub Lst010_IndividualSettings_EditNeedsTheRight_SaveWritesTheUserRow_ResetAndCancelAskFirst()
        Dim e0001 As String = clsSysMst.getMsgEx("E0001")
        ' The right is removed before the form opens.
        exec("UPDATE XTM_USER SET DETAIL_FLG = '000' WHERE USER_CD = 'TLSTU'")
        Dim frm As LST.LST010F010 = showLst()
        ctl(Of RadioButton)(frm, "rdo033LST010F010").Checked = True
        Application.DoEvents()
        Assert.False(ctl(Of Button)(frm, "btn047LST010F010").Enabled)

        ' Restoring the right alone changes nothing on screen. Switching to rdo035 and back makes
        ' the form check it again, because checking the already-checked rdo033 would raise no
        ' change.
        exec("UPDATE XTM_USER SET DETAIL_FLG = '001' WHERE USER_CD = 'TLSTU'")
        ctl(Of RadioButton)(frm, "rdo035LST010F010").Checked = True
        ctl(Of RadioButton)(frm, "rdo033LST010F010").Checked = True
        Application.DoEvents()
        Dim title As BT_TextBox = ctl(Of BT_TextBox)(frm, "txt051LST010F010")
        click(frm, "btn047LST010F010")
        ' In edit mode the title can be edited and preview is disabled.
        Assert.True(title.Enabled)
        Assert.False(ctl(Of Button)(frm, "btn004LST000F010").Enabled)

        '保存：利用者の行を書き、修正を終える
        title.Text = "試験題名"
        ' The zero-row option is changed too, so a second column of the saved row is checked.
        ctl(Of BT_MultiComboBox)(frm, "cmb053LST010F010").Text = "0"
        ' Saving shows no message. The stored row is then read straight from the table.
        Assert.Empty(press(frm, "btn049LST010F010"))
        Assert.False(title.Enabled)
        ' The code read back after saving the report chosen here, rdo033.
        Dim saved As datDef = definition("8000003011")
        Assert.Equal("試験題名", saved.LEDGERSHEET_TITLE)
        Assert.Equal("0", saved.ZEROLINE_DSP)
        Assert.Equal(USER_CD, saved.LASTUPDUSER_CD)

        '取消：いいえなら修正のまま、はいなら前の値
        click(frm, "btn047LST010F010")
        title.Text = "書きかけ"
        ' Answering No keeps edit mode with the typed text.
        Dim texts As List(Of String) = press(frm, "btn050LST010F010", DialogResult.No)
        Assert.Equal(New String() {"内容が変更されています。取消してもよろしいですか？"}, texts.ToArray())
        Assert.True(title.Enabled)
        ' Answering Yes leaves edit mode and restores the last saved title, not the initial one.
        press(frm, "btn050LST010F010", DialogResult.Yes)
        Assert.False(title.Enabled)
        Assert.Equal("試験題名", title.Text)

        '初期化：初期値（"10"）に戻す
        click(frm, "btn047LST010F010")
        title.Text = "書きかけ"
        ' Reset brings back the initial rdo033 title, the same text the first test lists for it.
        texts = press(frm, "btn048LST010F010", DialogResult.Yes)
        Assert.Equal(New String() {"内容が変更されています。初期化してもよろしいですか？"}, texts.ToArray())
        Assert.Equal("借用者部門別・貸出月別・未返却件数", title.Text)

        '空欄の保存は E0001、保存しない
        title.Text = ""
        ' A blank title raises no message box; the error goes to the input-error list.
        Assert.Empty(press(frm, "btn049LST010F010"))
        Assert.Equal(New String() {"帳票タイトル：" & e0001}, takeErrList())
        ' The rejected save leaves the stored title unchanged.
        Assert.Equal("試験題名", definition("8000003011").LEDGERSHEET_TITLE)
    End Sub

    ''' <summary>
    ''' プレビューと印刷：貸出情報から数えた表が定型書式（BT4LST.xls）に書かれ、プレビューは画面表示の写し、
    ''' 印刷は書式シート 1 部が印刷の代役に届き、終了メッセージが出る。
    ''' </summary>
    <Fact>
    Public Sub Lst010_PreviewAndPrint_SendTheCountedTableOnTheFixedSheet()
        Dim frm As LST.LST010F010 = showLst()
        setCondition(frm, "rdo021LST010F010")
        Dim ws As IXLWorksheet = preview(frm)
        Assert.Equal("貸出管理＿貸出・未返却＿書式", ws.Name)
        Assert.Equal("借用者部門別・貸出目的別・貸出件数[統計試験物]", ws.Cell("A2").GetFormattedString())
        Assert.Equal("（1996/01/01～1996/12/31）", ws.Cell("A3").GetFormattedString())
        Assert.Equal("借用者部門", ws.Cell("A5").GetFormattedString())
        ' All four seeded lendings fall in 1996, so the grand total is 4.
        Assert.Equal("4", grid(ws, False)("総数")("総数"))

        ' The business report is used for the print run, with a new snapshot.
        setCondition(frm, "rdo042LST010F010")
        Dim before As String() = printFiles()
        Dim texts As List(Of String) = press(frm, "btn005LST000F010")
        Assert.Contains(texts, Function(t) t.StartsWith("印刷処理が終了しました。"))
        ' The print file name carries the sheet name and the copy count.
        ws = openBook(newPrintFile(before, "_貸出管理＿業務量＿書式_1部.xlsx")).Worksheets.Single()
        Assert.Equal("業務量統計", ws.Cell("A2").GetFormattedString())
        ' TLSTS1 received TLST1 and TLST2, so its new-entry count is 2.
        Assert.Equal("2", grid(ws, True)("統計試験一")("統計試験物/新規作成"))
    End Sub

    ''' <summary>出力の条件：対象物・期間の空欄は E0001、From＞To は E0003、対象の貸出が無ければ E0004。</summary>
    <Fact>
    Public Sub Lst010_PrintConditions_BlankIsE0001_FromAfterToIsE0003_NoLendingIsE0004()
        Dim e0001 As String = clsSysMst.getMsgEx("E0001")
        Dim frm As LST.LST010F010 = showLst()
        setCondition(frm, "rdo021LST010F010")
        ' This snapshot is compared at the end to show that none of the failed runs wrote a file.
        Dim before As String() = printFiles()

        ' Both SelectedIndex and Text are cleared, so the combo holds neither a selection nor
        ' typed text.
        ctl(Of BT_MultiComboBox)(frm, "cmb003LST010F010").SelectedIndex = -1
        ctl(Of BT_MultiComboBox)(frm, "cmb003LST010F010").Text = ""
        ctl(Of BT_Date)(frm, "dte009LST010F010").Text = ""
        Assert.Empty(press(frm, "btn004LST000F010"))
        ' Both blanks are reported in one list, item first and then the To date.
        Assert.Equal(New String() {"対象物：" & e0001, "貸出日To：" & e0001}, takeErrList())

        ' setCondition refills every field before the next case.
        setCondition(frm, "rdo021LST010F010")
        ' From 1997/01/01 is after To 1996/12/31.
        ctl(Of BT_Date)(frm, "dte007LST010F010").DateValue = New Date(1997, 1, 1)
        Assert.Empty(press(frm, "btn005LST000F010"))
        Assert.Equal(New String() {"貸出日From、貸出日To：" & clsSysMst.getMsgEx("E0003", {"対象期間　貸出日From＞対象期間　貸出日To", "出力", Nothing})}, takeErrList())

        '業務量統計は基準日の期間を見る
        setCondition(frm, "rdo042LST010F010")
        ' The business report validates the base date, not the lending date.
        ctl(Of BT_Date)(frm, "dte039LST010F010").Text = ""
        Assert.Empty(press(frm, "btn004LST000F010"))
        Assert.Equal(New String() {"基準日From：" & e0001}, takeErrList())

        setCondition(frm, "rdo021LST010F010")
        ' A valid 1995 range has no lendings, so E0004 appears as a message rather than in the
        ' error list.
        ctl(Of BT_Date)(frm, "dte007LST010F010").DateValue = New Date(1995, 1, 1)
        ctl(Of BT_Date)(frm, "dte009LST010F010").DateValue = New Date(1995, 12, 31)
        Assert.Equal(New String() {clsSysMst.getMsgEx("E0004")}, press(frm, "btn005LST000F010").ToArray())
        Assert.Empty(printFiles().Except(before))
    End Sub

    ''' <summary>EXCEL 出力：選んだ雛型のパラメータ・データシートに書き、選んだシートを開いて表示し、終了メッセージ。</summary>
    <Fact>
    Public Sub Lst010_ExcelOutput_FillsTheChosenTemplateAndOpensTheChosenSheet()
        Dim frm As LST.LST010F010 = showLst()
        setCondition(frm, "rdo023LST010F010")
        ' Template and sheet are changed only in edit mode, so they are set and saved before the
        ' output.
        click(frm, "btn047LST010F010")
        ctl(Of BT_TextBox)(frm, "txt062LST010F010").Text = "汎用.xls"
        ctl(Of BT_MultiComboBox)(frm, "cmb065LST010F010").Text = "パラメータ"
        Assert.Empty(press(frm, "btn049LST010F010"))

        Dim before As String() = printFiles()
        Dim texts As List(Of String) = press(frm, "btn006LST000F010")
        Assert.Contains(texts, Function(t) t.StartsWith("Excel出力処理が終了しました。"))
        ' Excel output is found by the same suffix as preview.
        Using wb As XLWorkbook = openBook(newPrintFile(before, "_プレビュー.xlsx"))
            Assert.Equal(New String() {"データ", "パラメータ"}, wb.Worksheets.Select(Function(s) s.Name).ToArray())
            Assert.True(wb.Worksheet("パラメータ").TabActive)
            Dim prm As IXLWorksheet = wb.Worksheet("パラメータ")
            Assert.Equal("貸出目的別・貸出月別・貸出件数[統計試験物]", prm.Cell("C2").GetFormattedString())
            Assert.Equal("1996/01/01", prm.Cell("C7").GetFormattedString())
            Assert.Equal("00002", prm.Cell("B15").GetFormattedString())
            Dim dat As IXLWorksheet = wb.Worksheet("データ")
            Assert.Equal("貸出目的", dat.Cell("A1").GetFormattedString())
            Assert.Equal("1996/03", dat.Cell("E1").GetFormattedString())
            Dim q7 As IXLRow = dat.RowsUsed().Single(Function(r) r.Cell(1).GetFormattedString() = "統計試験目的甲")
            ' Column 2 is the row total: Q7 has lendings 1 and 3, so 2. Column 5, under 1996/03,
            ' holds only lending 1.
            Assert.Equal("2", q7.Cell(2).GetFormattedString())
            Assert.Equal("1", q7.Cell(5).GetFormattedString())
        End Using
    End Sub

    ''' <summary>EXCEL 出力のデータシート：縦軸名は最後の行まで文字列の書式で書く（数字だけの名前も先頭の 0 が残る）。</summary>
    <Fact>
    Public Sub Lst010_ExcelOutput_WritesRowNamesAsTextDownToTheLastRow()
        ' An all-digit name loses its leading 0 if it is written as a number.
        exec("UPDATE XTM_STAFFDIV SET STAFFDIV_NM = N'0123' WHERE STAFFDIV_CD = 'TL2'")
        Dim frm As LST.LST010F010 = showLst()
        setCondition(frm, "rdo021LST010F010")
        Dim before As String() = printFiles()
        Assert.Contains(press(frm, "btn006LST000F010"), Function(t) t.StartsWith("Excel出力処理が終了しました。"))
        Using wb As XLWorkbook = openBook(newPrintFile(before, "_プレビュー.xlsx"))
            ' The renamed department is expected in the last used row, so this checks that text
            ' formatting reaches the final row.
            Dim last As IXLCell = wb.Worksheet("データ").LastRowUsed().Cell(1)
            ' A Text cell keeps "0123"; a number cell would read back as 123.
            Assert.Equal(XLDataType.Text, last.DataType)
            Assert.Equal("0123", last.GetString())
        End Using
    End Sub

    ''' <summary>CSV 出力：選んだフォルダーに「題名[管理物]_日時.CSV」で、見出しと対象の貸出を書き、終了メッセージ。</summary>
    <Fact>
    Public Sub Lst010_CsvOutput_WritesTheLendingsToTheChosenFolder()
        Dim frm As LST.LST010F010 = showLst()
        setCondition(frm, "rdo021LST010F010")
        ' cmb056 "1" turns on short-name display, so the aim shows as "甲". chk011 limits the
        ' output to lendings still out.
        ctl(Of BT_MultiComboBox)(frm, "cmb056LST010F010").Text = "1"
        ctl(Of CheckBox)(frm, "chk011LST010F010").Checked = True
        Dim dir As String = New XSP.clsCom().getTokeCsvFolder()
        ' Created in advance so that taking the snapshot does not throw on a missing folder.
        Directory.CreateDirectory(dir)
        Dim before As String() = Directory.GetFiles(dir)

        Dim texts As List(Of String)
        ' The folder dialog opens modally inside press and FolderDialogOk confirms its initial
        ' folder. The new file is then expected in dir.
        Using dlg As New FolderDialogOk()
            texts = press(frm, "btn007LST000F010")
            Assert.True(dlg.Shown)
        End Using

        Dim f As String = Directory.GetFiles(dir).Except(before).Single()
        madeFiles.Add(f)
        ' The 14 digits after the underscore are the date-time part of the name.
        Assert.Matches("^借用者部門別・貸出目的別・貸出件数\[統計試験物\]_\d{14}\.CSV$", Path.GetFileName(f))
        Assert.Contains(texts, Function(t) t.StartsWith("CSV出力処理が終了しました。") AndAlso t.Contains(f))
        ' The file is read as Shift_JIS.
        Dim lines As String() = File.ReadAllLines(f, Text.Encoding.GetEncoding("shift_jis"))
        Assert.Equal("連番,患者番号,管理物コード,管理物名称,区分１コード,区分１名称,区分２コード,区分２名称,物番号,伝票コード,貸出日,返却予定日,返却督促日,返却日,借用者コード,帯出者コード,縦軸コード,縦軸名,横軸コード,横軸名", lines(0))
        '貸出中のみ：返却済の貸出2 は出ない。略称表示：横軸名は貸出目的の略称
        Assert.Equal(3, lines.Length - 1)
        ' TLSTS1 appears twice because borrower and taker hold the same value. Lending 1's return
        ' columns are empty.
        Assert.Contains("3,TLST1,TL1,統計試験物,,,,,B1,S1,1996/03/04,,,,TLSTS1,TLSTS1,TL1,統計試験部門,Q7,甲", lines)
        ' TLST2 appears only in the returned lending 2.
        Assert.DoesNotContain(lines, Function(l) l.Contains("TLST2"))
    End Sub
#End Region

#Region "集計の規則"
    ''' <summary>
    ''' 帳票ごとの縦軸・横軸と数え方（マスタに無いコードは「該当無し」、各行・各列の総数）。
    ''' 貸出件数の帳票は返却済も数え、未返却件数の帳票は未返却だけ。業務量は受入・貸出・返却の係ごと。
    ''' </summary>
    <Theory>
    <InlineData("rdo021LST010F010")>
    <InlineData("rdo023LST010F010")>
    <InlineData("rdo033LST010F010")>
    <InlineData("rdo035LST010F010")>
    <InlineData("rdo042LST010F010")>
    Public Sub Lst010_EachReportType_CountsItsRowsAndColumns(ByVal rdoName As String)
        Dim frm As LST.LST010F010 = showLst()
        setCondition(frm, rdoName)
        Dim ws As IXLWorksheet = preview(frm)
        ' The two-row heading layout is used only for rdo042.
        Dim g As Dictionary(Of String, Dictionary(Of String, String)) = grid(ws, rdoName = "rdo042LST010F010")
        ' Month headings run from "1月" to "12月".
        Dim months As String() = Enumerable.Range(1, 12).Select(Function(m) m & "月").ToArray()

        Select Case rdoName
            Case "rdo021LST010F010"   '借用者部門 × 貸出目的（返却済も）
                ' The 該当無し row follows the 総数 row.
                Assert.Equal(New String() {"総数", "該当無し"}, g.Keys.Take(2).ToArray())
                ' Borrowers in TL1 are TLSTS1 (lendings 1 and 4) and TLSTS2 (lending 2), giving 3
                ' with the returned lending included. Q9 is not in the aim master, so lending 4
                ' lands in the 該当無し column.
                Assert.Equal("3", g("統計試験部門")("総数"))
                Assert.Equal("1", g("統計試験部門")("統計試験目的甲"))
                Assert.Equal("1", g("統計試験部門")("統計試験目的乙"))
                Assert.Equal("1", g("統計試験部門")("該当無し"))
                ' TL2 has no lendings but still appears with 0.
                Assert.Equal("0", g("統計試験空部門")("総数"))
                ' Lending 3's borrower TLSTX is not in the staff master, so it lands in the 該当無し
                ' row.
                Assert.Equal("1", g("該当無し")("統計試験目的甲"))
                ' The Q7 column holds lendings 1 and 3.
                Assert.Equal("2", g("総数")("統計試験目的甲"))
            Case "rdo023LST010F010"   '貸出目的 × 貸出月（返却済も）
                Assert.Equal(months, g("総数").Keys.Skip(1).ToArray())
                ' Q7 has lending 1 in March and lending 3 in May, Q8 has lending 2 in March, and
                ' Q9's lending 4 goes to 該当無し in May.
                Assert.Equal("1", g("統計試験目的甲")("3月"))
                Assert.Equal("1", g("統計試験目的甲")("5月"))
                Assert.Equal("1", g("統計試験目的乙")("3月"))
                Assert.Equal("1", g("該当無し")("5月"))
                Assert.Equal("4", g("総数")("総数"))
            Case "rdo033LST010F010"   '借用者部門 × 貸出月（未返却だけ）
                ' Only lendings 1, 3 and 4 count. TL1 gets lending 1 in March and lending 4 in
                ' May, for a total of 2. Lending 3 goes to 該当無し, and the grand total is 3.
                Assert.Equal("1", g("統計試験部門")("3月"))
                Assert.Equal("1", g("統計試験部門")("5月"))
                Assert.Equal("2", g("統計試験部門")("総数"))
                Assert.Equal("1", g("該当無し")("5月"))
                Assert.Equal("3", g("総数")("総数"))
            Case "rdo035LST010F010"   '借用者 × 貸出月（未返却だけ）
                ' TLSTS1 has lending 1 in March and lending 4 in May. TLSTS2's only lending, 2, is
                ' returned, so its total is 0.
                Assert.Equal("2", g("統計試験一")("総数"))
                Assert.Equal("1", g("統計試験一")("3月"))
                Assert.Equal("0", g("統計試験二")("総数"))
                Assert.Equal("1", g("該当無し")("5月"))
                Assert.Equal("3", g("総数")("総数"))
            Case Else                 '職員 × 管理物（新規作成・貸出・返却）、基準日の期間
                ' Counted by clerk. TLSTS1 received TLST1 and TLST2 (2), lent 2, 3 and 4 (3) and
                ' returned none. TLSTS2 received TLST3, lent 1 and returned 2.
                Dim one As Dictionary(Of String, String) = g("統計試験一")
                Dim two As Dictionary(Of String, String) = g("統計試験二")
                Assert.Equal(New String() {"2", "3", "0"}, {one("統計試験物/新規作成"), one("統計試験物/貸出"), one("統計試験物/返却")})
                Assert.Equal(New String() {"1", "1", "1"}, {two("統計試験物/新規作成"), two("統計試験物/貸出"), two("統計試験物/返却")})
                ' There is only one item, so the 総数 columns equal that item's columns.
                Assert.Equal(New String() {"2", "3", "0"}, {one("総数/新規作成"), one("総数/貸出"), one("総数/返却")})
        End Select
    End Sub

    ''' <summary>ゼロ行表示「0」は総数 0 の行を出さない。「貸出中のみ」は貸出件数の帳票を未返却だけにする。</summary>
    <Fact>
    Public Sub Lst010_ZeroRowOptionDropsEmptyRows_AndLendingReportsCanCountUnreturnedOnly()
        Dim frm As LST.LST010F010 = showLst()
        setCondition(frm, "rdo021LST010F010")
        ' cmb053 "0" hides rows whose total is 0.
        ctl(Of BT_MultiComboBox)(frm, "cmb053LST010F010").Text = "0"
        ctl(Of CheckBox)(frm, "chk011LST010F010").Checked = True
        Dim g As Dictionary(Of String, Dictionary(Of String, String)) = grid(preview(frm), False)

        ' Only the unreturned lendings 1, 3 and 4 count. TL2's total is 0, so its row is dropped.
        ' TL1 has lending 1 under Q7 and lending 4 under the 該当無し aim, for a total of 2 and 0 for
        ' Q8. Lending 3 goes to the 該当無し row.
        Assert.False(g.ContainsKey("統計試験空部門"))
        Assert.Equal("2", g("統計試験部門")("総数"))
        Assert.Equal("0", g("統計試験部門")("統計試験目的乙"))
        Assert.Equal("1", g("統計試験部門")("統計試験目的甲"))
        Assert.Equal("1", g("該当無し")("統計試験目的甲"))
    End Sub
#End Region

End Class

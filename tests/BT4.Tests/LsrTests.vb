Imports System.IO
Imports ClosedXML.Excel

''' <summary>
''' 004_LSR：検索処理（LSR010F010）と、そこから開く条件・一覧・出力の画面。画面はメニューと同じく setParam（8引数）→ Show
''' で開き、子画面は各画面のボタンで開く。ログインユーザは TLSRU（検索結果 LTT_* はユーザごと）。
''' テストのデータ：患者 7791000001～7791000004（4 は管理物なし）、管理物 T91（区分１はコンボ）・T92（区分１は文字）、
'''   7791000001：T91-1（内科）・T91-2（外科）・T92-1、7791000002：T91-1（内科）、7791000003：T92-1
'''   貸出：7791000001 T91-1 の 1（1971/01/10 返却済）・2（1972/03/01 貸出中）、7791000002 T91-1 の 1（1971/06/01 返却済）
''' 条件は患者番号の範囲か 1971～1972 年の貸出日で、テストの行だけに掛かる。
''' </summary>
<Collection("XSY")>
Public Class LsrTests
    Implements IDisposable

    Private Const USER_CD As String = "TLSRU"
    ''' <summary>
    ''' All four patient numbers start with 779100000, the prefix that cleanup deletes with LIKE
    ''' '779100000%', so the prefix must stay shared if a patient is added.
    ''' </summary>
    Private Const P1 As String = "7791000001"
    Private Const P2 As String = "7791000002"
    Private Const P3 As String = "7791000003"
    Private Const P4 As String = "7791000004"
    ''' <summary>
    ''' Forms that a test opened or looked up, in the order they were registered; Dispose closes
    ''' them from the last one back to the first.
    ''' </summary>
    Private ReadOnly opened As New List(Of Form)
    ''' <summary>
    ''' Output files found while a test runs; Dispose deletes those that still exist, even when an
    ''' assertion failed partway.
    ''' </summary>
    Private ReadOnly madeFiles As New List(Of String)

    ''' <summary>
    ''' Runs once, before any instance constructor, because the constructor, cleanup, exec and rows
    ''' all open connections from ctlConfigData.
    ''' </summary>
    Shared Sub New()
        clsSysMst.ctlConfigData = New clsConfig().getConfig
    End Sub

    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so every test gets freshly inserted data. The
    ''' environment is loaded first. Leftovers are then removed, and staff and masters are inserted
    ''' before the patient, item and loan rows that carry their codes.
    ''' </summary>
    Public Sub New()
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            clsSysMst.ctlEnvData = New clsEnv().getEnv(db)
        End Using
        ' Clears rows a previously aborted run may have left, so the inserts below do not meet
        ' existing keys.
        cleanup()
        exec("INSERT INTO XTM_STAFF (STAFF_CD, STAFF_NM, STAFFDIV_CD, DSPORDER) VALUES ('TLSRD', N'検索試験医師', '01', 9991)")
        ' T91 has DIV1TEXT_FLG '0' and two LTM_DIV1 rows, so its division is chosen from a list.
        ' T92 has '1' and no division rows, so its division is free text such as "X-100".
        exec("INSERT INTO LTM_MNGITEM (MNGITEM_CD, MNGITEM_NM, MNGITEM_RNM, DIV1TITLE, DIV1TITLE_RNM, DIV1TEXT_FLG, DATE1TITLE, DATE1TITLE_RNM, DSPORDER) " &
             "VALUES ('T91', N'検索試験カルテ', N'試カ', N'診療科', N'科', '0', N'入院日', N'入院', 9991)")
        exec("INSERT INTO LTM_MNGITEM (MNGITEM_CD, MNGITEM_NM, MNGITEM_RNM, DIV1TITLE, DIV1TITLE_RNM, DIV1TEXT_FLG, DSPORDER) " &
             "VALUES ('T92', N'検索試験フィルム', N'試フ', N'撮影番号', N'撮番', '1', 9992)")
        exec("INSERT INTO LTM_DIV1 (MNGITEM_CD, DIV1_CD, DIV1_NM, DIV1_RNM, DSPORDER) VALUES ('T91', '01', N'内科', N'内', 1)")
        exec("INSERT INTO LTM_DIV1 (MNGITEM_CD, DIV1_CD, DIV1_NM, DIV1_RNM, DSPORDER) VALUES ('T91', '02', N'外科', N'外', 2)")
        exec("INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_NM, PATIENT_KNM, GENDER_CD, BIRTH_DT) VALUES ('" & P1 & "', N'検索　一郎', N'ｹﾝｻｸ ｲﾁﾛｳ', '1', '1960-04-01')")
        exec("INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_NM, PATIENT_KNM, GENDER_CD, BIRTH_DT) VALUES ('" & P2 & "', N'検索　花子', N'ｹﾝｻｸ ﾊﾅｺ', '2', '1975-08-15')")
        exec("INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_NM, PATIENT_KNM, GENDER_CD, BIRTH_DT) VALUES ('" & P3 & "', N'検索　次郎', N'ｹﾝｻｸ ｼﾞﾛｳ', '1', '1990-12-31')")
        exec("INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_NM, PATIENT_KNM, GENDER_CD, BIRTH_DT) VALUES ('" & P4 & "', N'照会　三子', N'ｼｮｳｶｲ ﾐﾂｺ', '2', '2001-02-03')")
        ' Division codes "01" and "02" are T91's master rows (内科, 外科). The T92 values are plain
        ' text.
        insItem(P1, "T91", 1, "01")
        insItem(P1, "T91", 2, "02")
        insItem(P1, "T92", 1, "X-100")
        insItem(P2, "T91", 1, "01")
        insItem(P3, "T92", 1, "X-300")
        ' A loan with BACK_DT is returned and one without it is still out. P1's T91-1 gets two
        ' loans (LENDSERIAL_NO 1 and 2) and P2's gets one, so only the 1971 loans fall in a 1971
        ' date range.
        exec("INSERT INTO LTI_LENDINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO, ISSUE_DT, BACK_DT, BORROWER_CD) VALUES ('" & P1 & "', 'T91', 1, 1, '1971-01-10', '1971-01-15', 'TLSRD')")
        exec("INSERT INTO LTI_LENDINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO, ISSUE_DT, BORROWER_CD) VALUES ('" & P1 & "', 'T91', 1, 2, '1972-03-01', 'TLSRD')")
        exec("INSERT INTO LTI_LENDINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO, ISSUE_DT, BACK_DT, BORROWER_CD) VALUES ('" & P2 & "', 'T91', 1, 1, '1971-06-01', '1971-06-05', 'TLSRD')")
        ' Logs in as USER_CD, so every screen opened afterwards writes its per-user work and
        ' result rows under that code.
        clsSysMst.setLoginUser(USER_CD, "検索試験", New String("1"c, 400), Now, Now)
    End Sub

    ''' <summary>
    ''' xUnit calls this after each Fact. Forms are closed before the tables are emptied, and files
    ''' are deleted last.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Walking backwards closes forms opened later, usually children, before the forms that
        ' opened them.
        For i As Integer = opened.Count - 1 To 0 Step -1
            If Not opened(i).IsDisposed Then opened(i).Close()
        Next
        '子画面が開いたまま親が閉じられた画面も、閉じて破棄する（起動状況の登録が次のテストに残らないように）
        For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse().ToList()
            ' A form can still be undisposed after Close, so the second check disposes whatever
            ' Close left behind.
            If Not f.IsDisposed Then f.Close()
            If Not f.IsDisposed Then f.Dispose()
        Next
        ' Lets the queued close and dispose messages run before the tables are cleared.
        Application.DoEvents()
        cleanup()
        For Each f As String In madeFiles
            If File.Exists(f) Then File.Delete(f)
        Next
    End Sub

#Region "補助・データ"
    ''' <summary>
    ''' Per-user tables are cleared by USER_CD and titles by LASTUPDUSER_CD. The fixed rows are then
    ''' deleted loans first, then items, patients, divisions, item masters and staff, which is the
    ''' reverse of the order the constructor inserts them.
    ''' </summary>
    Private Shared Sub cleanup()
        For Each t As String In {"LTW_SEARCH_WORK", "LTT_RESULT_INFO", "LTT_RESULT_DSP", "LTT_RESULT_DSP2", "LTT_SEARCH_CNT_INFO", "XTI_LASTVALUE", "XTM_ITMSEL_LIST"}
            exec("DELETE FROM " & t & " WHERE USER_CD = '" & USER_CD & "'")
        Next
        exec("DELETE FROM XTM_LEDGERSHEET_TITLE WHERE LASTUPDUSER_CD = '" & USER_CD & "'")
        ' The pattern matches 7791000000 to 7791000009, which covers P1 to P4 and nothing else of
        ' the ten-digit range.
        exec("DELETE FROM LTI_LENDINFO WHERE PATIENT_NO LIKE '779100000%'")
        exec("DELETE FROM LTI_MNGITEMINFO WHERE PATIENT_NO LIKE '779100000%'")
        exec("DELETE FROM XTI_BASICINFO WHERE PATIENT_NO LIKE '779100000%'")
        exec("DELETE FROM LTM_DIV1 WHERE MNGITEM_CD IN ('T91', 'T92')")
        exec("DELETE FROM LTM_MNGITEM WHERE MNGITEM_CD IN ('T91', 'T92')")
        exec("DELETE FROM XTM_STAFF WHERE STAFF_CD = 'TLSRD'")
    End Sub

    ''' <summary>
    ''' The first-receiving date is made by appending the serial to "2001-02-0". Serial 1 gives
    ''' 2001-02-01 and serial 2 gives 2001-02-02, so only single-digit serials produce a valid date.
    ''' Every item gets doctor TLSRD.
    ''' </summary>
    Private Shared Sub insItem(ByVal patientNo As String, ByVal mngItemCd As String, ByVal serialNo As Integer, ByVal div1Cd As String)
        exec("INSERT INTO LTI_MNGITEMINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, DIV1_CD, FIRSTRECEIVING_DT, DOCTOR_CD) VALUES ('" &
             patientNo & "', '" & mngItemCd & "', " & serialNo & ", '" & div1Cd & "', '2001-02-0" & serialNo & "', 'TLSRD')")
    End Sub

    ''' <summary>SQL の結果（ユーザ TLSRU の行は @USER_CD で絞る）</summary>
    Private Shared Function rows(ByVal sql As String) As DataTable
        Dim dt As New DataTable
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQLDa(sql, False)
            ' @USER_CD is declared and bound on every call, so callers only need to write it into
            ' the SQL where they want the user filter.
            db.setParamDa("@USER_CD", clsDB.Enum_dbType.STRING)
            db.setValDa("@USER_CD", USER_CD)
            db.execQueryDa(dt)
        End Using
        Return dt
    End Function

    ''' <summary>検索結果（LTT_RESULT_INFO）の「患者/管理物/一連/貸出一連」を並べたもの</summary>
    Private Shared Function result(ByVal searchNo As Integer) As String()
        ' The ORDER BY makes the array order fixed, so tests can compare it with Assert.Equal.
        ' Each row is joined with "/". For example, P1's second loan on T91 serial 1 becomes
        ' "7791000001/T91/1/2", and a patient with no items becomes "7791000004/0/0/0".
        Return rows("SELECT PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO FROM LTT_RESULT_INFO WHERE USER_CD = @USER_CD AND SEARCH_NO = " & searchNo &
                    " ORDER BY PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO").Rows.Cast(Of DataRow) _
            .Select(Function(r) r(0).ToString & "/" & r(1).ToString & "/" & r(2).ToString & "/" & r(3).ToString).ToArray()
    End Function

    Private Shared Function printFiles() As String()
        ' PrintDir comes from the loaded configuration. A missing directory gives an empty array,
        ' so a snapshot taken before anything is printed still works as the baseline.
        Dim dir As String = clsSysMst.ctlConfigData.PrintDir
        Return If(Directory.Exists(dir), Directory.GetFiles(dir), New String() {})
    End Function

    ''' <summary>手順の後に印刷フォルダーに増えた、名前が suffix で終わるファイル（1 つ）</summary>
    Private Function newPrintFile(ByVal before As String(), ByVal suffix As String) As String
        ' Single fails the test if no new file or more than one new file ends with the suffix. The
        ' file is registered in madeFiles before it is returned, so it is deleted even if a later
        ' assertion fails.
        Dim f As String = printFiles().Except(before).Single(Function(p) p.EndsWith(suffix))
        madeFiles.Add(f)
        Return f
    End Function

    Private Shared Function openBook(ByVal path As String) As XLWorkbook
        ' ReadAllBytes opens and closes the file before the workbook is built, so the workbook
        ' keeps no handle on a file that Dispose later deletes.
        Using ms As New MemoryStream(File.ReadAllBytes(path))
            Return New XLWorkbook(ms)
        End Using
    End Function
#End Region

#Region "補助・画面"
    ''' <summary>メニューと同じ手順（setParam 8引数 → Show）で検索処理を開く。</summary>
    Private Function showLsr() As LSR.LSR010F010
        Dim frm As New LSR.LSR010F010
        ' The form is registered before setParam and Show, so Dispose still closes it if either of
        ' them throws.
        opened.Add(frm)
        ' The callback does nothing. The remaining arguments match what the menu passes, per the
        ' summary above.
        frm.setParam(Nothing, New Action(Of Integer, Integer)(Sub(r, c)
                                                                  End Sub), 0, 0, "検索", "検索処理", 4, "検索")
        frm.Show()
        ' Lets the Load and Shown handlers finish before the caller reads any controls.
        Application.DoEvents()
        Return frm
    End Function

    Private Shared Sub click(ByVal frm As Control, ByVal name As String)
        ' PerformClick runs the Click handler synchronously. DoEvents then handles whatever the
        ' handler queued, such as child forms being shown.
        ctl(Of Button)(frm, name).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>ボタンを押し、表示されたメッセージを返す。</summary>
    Private Shared Function press(ByVal frm As Control, ByVal name As String, ParamArray answers() As DialogResult) As List(Of String)
        ' The watcher is created before the click and read before it is disposed, so it covers
        ' exactly the message boxes raised while the button's handler runs. answers is handed to
        ' it as given.
        Using w As New MsgBoxWatcher(answers)
            click(frm, name)
            Return w.Texts
        End Using
    End Function

    ''' <summary>開いている画面のうち型 T のもの（1 つ）</summary>
    Private Function child(Of T As Form)() As T
        ' Single fails if no form of type T is open, or more than one is. The form found is added
        ' to opened so that Dispose closes it.
        Dim f As T = Application.OpenForms.OfType(Of T)().Single()
        opened.Add(f)
        Return f
    End Function

    ''' <summary>入力エラー一覧（XCM020F010）の「項目：エラー内容」を返し、一覧を閉じる。</summary>
    Private Shared Function takeErrList() As String()
        ' The list is matched by its Name or by its type name, so it is found whichever of the two
        ' carries "XCM020F010".
        Dim errFrm As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "XCM020F010" OrElse f.GetType().Name = "XCM020F010")
        ' Column 1 and column 2 of each row are joined with a full-width colon, for example
        ' "検索：検索処理条件が未指定のため、検索できません。".
        Dim items As String() = ctl(Of DataGridView)(errFrm, "dgv002XCM020F010").Rows.Cast(Of DataGridViewRow) _
            .Select(Function(r) CStr(r.Cells(1).Value) & "：" & CStr(r.Cells(2).Value)).ToArray()
        ' The list is closed here so that a later Single lookup of XCM020F010 finds only the next
        ' one.
        errFrm.Close()
        Application.DoEvents()
        Return items
    End Function

    ''' <summary>基本タブの患者番号の範囲を条件にする。</summary>
    Private Shared Sub setPatientRange(ByVal frm As Form, ByVal fromNo As String, ByVal toNo As String)
        ctl(Of CheckBox)(frm, "chk002LSR010C010").Checked = True
        ctl(Of BT_Mask)(frm, "msk003LSR010C010").Text = fromNo
        ctl(Of BT_Mask)(frm, "msk005LSR010C010").Text = toNo
    End Sub

    ''' <summary>検索（n は 1～5 の枠）。検索ボタンは 047/050/053/056/059。</summary>
    Private Shared Function search(ByVal frm As Form, ByVal n As Integer) As List(Of String)
        ' Each slot has three buttons in steps of three, with search as the first. The number is
        ' 47 + 3 × (n − 1): slot 1 gives 047, slot 2 gives 050 and slot 5 gives 059, padded to
        ' three digits by "000". By the same spacing, 051 and 052 follow slot 2's search.
        Return press(frm, "btn" & (47 + 3 * (n - 1)).ToString("000") & "LSR010F010")
    End Function

    ''' <summary>枠 1 に患者 1～3 を検索し、一覧（LSR010F030）を開く。</summary>
    Private Function showSummary(ByVal frm As LSR.LSR010F010) As LSR.LSR010F030
        ' Slot 1 then holds P1 to P3, which is three patients, five items and three loans by the
        ' constructor's data.
        setPatientRange(frm, P1, P3)
        search(frm, 1)
        click(frm, "btn010LSR010F010")
        Return child(Of LSR.LSR010F030)()
    End Function

    ''' <summary>一覧のセルをクリックする（利用者のクリックと同じく現在行にしてから CellClick）。</summary>
    Private Shared Sub clickCell(ByVal grid As DataGridView, ByVal rowIndex As Integer, ByVal dataProperty As String)
        ' First fails if no column is bound to dataProperty. CurrentCell is set first so that
        ' handlers which read the current row see the clicked one. OnCellClick is protected, so it
        ' is called through reflection.
        Dim col As DataGridViewColumn = grid.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = dataProperty)
        grid.CurrentCell = grid.Rows(rowIndex).Cells(col.Index)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(grid, New Object() {New DataGridViewCellEventArgs(col.Index, rowIndex)})
        Application.DoEvents()
    End Sub

    ''' <summary>一覧のチェックボックスを手でクリックする（一覧にフォーカスを移し、セルの中央でマウスを押して離し、クリックする。一覧がクリックで受けるのと同じ）。</summary>
    Friend Shared Sub tickByHand(ByVal grid As DataGridView, ByVal rowIndex As Integer, ByVal dataProperty As String)
        Dim col As DataGridViewColumn = grid.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = dataProperty)
        ' The cell's display rectangle in grid coordinates gives the click point. For example, a
        ' rectangle at X 100 with width 40 puts the click at X 120.
        Dim r As Rectangle = grid.GetCellDisplayRectangle(col.Index, rowIndex, False)
        grid.Focus()
        Dim ea As New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)
        ' These are protected methods, called in the order a real left click produces them, so the
        ' grid's own checkbox handling runs.
        For Each m As String In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            GetType(DataGridView).GetMethod(m, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, New Object() {ea})
        Next
        Application.DoEvents()
    End Sub

    Private Shared Function gridValues(ByVal grid As DataGridView, ByVal dataProperty As String) As String()
        ' Values come from the bound DataRowView, not from the cell's displayed text. A ticked
        ' SELECTED column therefore reads as "-1", the stored table value.
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(CType(r.DataBoundItem, DataRowView)(dataProperty).ToString)).ToArray()
    End Function

    ''' <summary>
    ''' 保存ダイアログ（Mono の SaveFileDialog、Save ボタンを持つ画面）が出たら、既定のファイル名のまま保存で閉じる。
    ''' </summary>
    Private NotInheritable Class SaveDialogOk
        Implements IDisposable
        ''' <summary>
        ''' A WinForms Timer ticks on the UI thread, and the modal dialog's own message loop keeps
        ''' it ticking while the dialog is open.
        ''' </summary>
        Private ReadOnly tmr As New Timer With {.Interval = 100}
        ''' <summary>
        ''' Set when a "Save" button has been found and clicked. The caller asserts it after the
        ''' button press returns.
        ''' </summary>
        Public Shown As Boolean = False
        Public Sub New()
            AddHandler tmr.Tick, AddressOf onTick
            tmr.Start()
        End Sub
        Private Sub onTick(sender As Object, e As EventArgs)
            ' The list is copied first because clicking Save closes a form and changes OpenForms
            ' during the loop. Only visible forms are searched.
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                If f.Visible Then
                    Dim ok As Button = allControls(f).OfType(Of Button).FirstOrDefault(Function(b) b.Text = "Save")
                    If ok IsNot Nothing Then
                        Shown = True
                        ok.PerformClick()
                    End If
                End If
            Next
        End Sub
        ''' <summary>
        ''' Walks the control tree depth-first, adding each parent before its children, so buttons
        ''' nested inside panels are found.
        ''' </summary>
        Private Shared Function allControls(ByVal parent As Control) As IEnumerable(Of Control)
            Dim lst As New List(Of Control)
            For Each c As Control In parent.Controls
                lst.Add(c)
                lst.AddRange(allControls(c))
            Next
            Return lst
        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Stopping the timer ends the automatic clicks once the using block is left.
            tmr.Stop()
            tmr.Dispose()
        End Sub
    End Class

    ''' <summary>出力画面のプレビュー・印刷・Excel・CSV を順に行い、作られたファイルを返す（印刷の記録 2 つ、Excel、CSV）。</summary>
    Private Function outputAll(ByVal outFrm As Form, ByVal reportId As String) As String()
        ' A single snapshot serves as the baseline for every later file check. The suffixes differ
        ' (_PREVIEW.txt, _PRINT.txt, _プレビュー.xlsx), so each lookup still picks out one file.
        Dim before As String() = printFiles()
        Assert.Empty(press(outFrm, "btn014LSR000F030"))
        ' For reportId "LSR010R050" the suffix is "_LSR010R050_PREVIEW.txt". The print record uses
        ' "_LSR010R050_PRINT.txt".
        Dim previewLog As String = newPrintFile(before, "_" & reportId & "_PREVIEW.txt")
        Assert.Empty(press(outFrm, "btn015LSR000F030"))
        Dim printLog As String = newPrintFile(before, "_" & reportId & "_PRINT.txt")

        ' The Excel target is the text box's text plus ".xls", turned into a full path by
        ' setExcelPutPath. It is registered before the export so it is deleted even if the
        ' assertion fails.
        Dim xls As String = New XSP.clsCom().setExcelPutPath(ctl(Of TextBox)(outFrm, "txt019LSR000F030").Text & ".xls")
        madeFiles.Add(xls)
        Assert.Contains(press(outFrm, "btn023LSR000F030"), Function(t) t.StartsWith("Excel出力処理が終了しました。"))
        ' The export can also leave preview workbooks in the print folder. They are registered so
        ' that Dispose deletes them.
        For Each f As String In printFiles().Except(before).Where(Function(p) p.EndsWith("_プレビュー.xlsx"))
            madeFiles.Add(f)
        Next

        Dim texts As List(Of String)
        ' The CSV button opens a save dialog. SaveDialogOk accepts it with its default name, and
        ' Shown proves the dialog actually appeared.
        Using dlg As New SaveDialogOk()
            texts = press(outFrm, "btn026LSR000F030")
            Assert.True(dlg.Shown)
        End Using
        ' The CSV path is the trimmed text after "出力場所：" in the completion message. Single fails
        ' if the message is missing or appears twice.
        Dim csv As String = texts.Single(Function(t) t.StartsWith("CSV出力処理が終了しました。")).Split({"出力場所："}, StringSplitOptions.None)(1).Trim()
        madeFiles.Add(csv)
        ' The callers rely on this order: index 0 is the preview record, 1 the print record, 2 the
        ' Excel file and 3 the CSV.
        Return New String() {previewLog, printLog, xls, csv}
    End Function
#End Region

#Region "検索処理（LSR010F010）"
    ''' <summary>条件の入力：一覧はマスタから、管理物を選ぶとそのマスタの区分１の見せ方（コンボ／文字）に切り替わる。</summary>
    <Fact>
    Public Sub Lsr010_ConditionPanel_ListsComeFromTheMasters_TheItemDecidesWhichFieldsShow()
        Dim frm As LSR.LSR010F010 = showLsr()
        Dim tab As TabControl = ctl(Of TabControl)(frm, "tab001LSR000C010")
        ' Page index 1 of the condition tab control holds the item conditions used below.
        tab.SelectedIndex = 1
        Application.DoEvents()
        Dim cmbItem As BT_MultiComboBox = ctl(Of BT_MultiComboBox)(frm, "cmb052LSR010C010")
        ' The combo's rows come from LTM_MNGITEM, so the T92 row inserted by the constructor must
        ' be among them.
        Assert.Contains("T92", CType(cmbItem.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("MNGITEM_CD").ToString))

        Call New XSP.clsCom().setComboValue(cmbItem, "T91")
        Application.DoEvents()
        ' T91's DIV1TEXT_FLG is '0', so the list panel shows. Its combo lists the LTM_DIV1 codes
        ' in DSPORDER: 01 (order 1), then 02 (order 2).
        Assert.True(ctl(Of Panel)(frm, "pnl054LSR010C010").Visible)
        Assert.False(ctl(Of Panel)(frm, "pnl058LSR010C010").Visible)
        Assert.Equal("診療科", ctl(Of CheckBox)(frm, "chk055LSR010C010").Text)
        Assert.Equal({"01", "02"}, CType(ctl(Of BT_MultiComboBox)(frm, "cmb056LSR010C010").DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("DIV1_CD").ToString).ToArray())

        Call New XSP.clsCom().setComboValue(cmbItem, "T92")
        Application.DoEvents()
        ' T92's flag is '1', so the text panel shows instead, with T92's DIV1TITLE as its caption.
        Assert.False(ctl(Of Panel)(frm, "pnl054LSR010C010").Visible)
        Assert.True(ctl(Of Panel)(frm, "pnl058LSR010C010").Visible)
        Assert.Equal("撮影番号", ctl(Of CheckBox)(frm, "chk059LSR010C010").Text)

        '文字の区分１だけにチェックしても、管理物タブに条件の印（★）が付く
        ctl(Of CheckBox)(frm, "chk059LSR010C010").Checked = True
        Assert.StartsWith("★", tab.TabPages(1).Text)
        Assert.True(frm.fLSR000C010(1))
    End Sub

    ''' <summary>検索：条件に合う患者・管理物・貸出の組を枠に入れ、件数・条件・復元用の値を一緒に保存して画面に件数を出す。</summary>
    <Fact>
    Public Sub Lsr010_Search_FillsTheSlot_CountsPatientsItemsAndLoans()
        Dim frm As LSR.LSR010F010 = showLsr()
        setPatientRange(frm, P1, P4)

        ' The search is put into slot 2 so that slot 1 is shown not to be required.
        Assert.Contains(search(frm, 2), Function(t) t.StartsWith("検索処理が終了しました。"))

        ' Each loan gives its own row, and items without loans get loan number 0. P1's T91-1 has
        ' loans 1 and 2, so it yields two rows. P4 has no items and appears as "/0/0/0". That
        ' makes seven rows in all.
        Assert.Equal({P1 & "/T91/1/1", P1 & "/T91/1/2", P1 & "/T91/2/0", P1 & "/T92/1/0", P2 & "/T91/1/1", P3 & "/T92/1/0", P4 & "/0/0/0"}, result(2))
        Dim dsp As DataRow = rows("SELECT PATIENT_NUM, MNGITEM_NUM, LEND_NUM, PATIENT_FLG FROM LTT_RESULT_DSP WHERE USER_CD = @USER_CD AND SEARCH_NO = 2").Rows(0)
        ' Four patients (P1 to P4), five items (P1's three, P2's one, P3's one) and three loans
        ' (P1's two, P2's one).
        Assert.Equal({"4", "5", "3", "1"}, dsp.ItemArray.Select(Function(v) v.ToString).ToArray())
        Assert.Equal("患者番号 が '" & P1 & "' から '" & P4 & "' まで",
                     rows("SELECT SQL_CNT FROM LTT_SEARCH_CNT_INFO WHERE USER_CD = @USER_CD AND SEARCH_NO = 2").Rows(0)(0).ToString)
        ' Each condition control is stored as name=value in input order. The condition screen
        ' restores the search panel from these rows.
        Assert.Equal({"chk002LSR010C010=1", "msk003LSR010C010=" & P1, "msk005LSR010C010=" & P4},
                     rows("SELECT CTRL_CD, CTRL_VAL FROM LTT_RESULT_DSP2 WHERE USER_CD = @USER_CD AND SEARCH_NO = 2 ORDER BY SERIAL_NO").Rows.Cast(Of DataRow) _
                         .Select(Function(r) r(0).ToString & "=" & r(1).ToString).ToArray())
        Assert.Equal("4", ctl(Of Label)(frm, "lbl016LSR010F010").Text)
        Assert.Equal("5", ctl(Of Label)(frm, "lbl017LSR010F010").Text)
    End Sub

    ''' <summary>検索の誤り：条件が無ければ E0003（一覧）、結果表示の重複キー（2627）は E0007 で取り消す。</summary>
    <Fact>
    Public Sub Lsr010_Search_WithoutConditions_E0003_DuplicateKey_E0007AndRollsBack()
        Dim frm As LSR.LSR010F010 = showLsr()
        ' Slot 5 is searched with nothing ticked, which gives an input-error list instead of rows.
        search(frm, 5)
        Assert.Equal({"検索：検索処理条件が未指定のため、検索できません。"}, takeErrList())
        Assert.Empty(result(5))

        '他の端末が同じ枠の結果表示を先に入れた（まだ確定していない）ところへ検索し、相手の確定で重複キーになる
        setPatientRange(frm, P1, P3)
        ' This connection belongs to the background thread once it starts, and the thread commits
        ' and disposes it.
        Dim other As New clsDB(clsSysMst.ctlConfigData, False)
        other.ctlTran(clsDB.Enum_TranCtl.tranStart)
        other.setSQL("INSERT INTO LTT_RESULT_DSP (USER_CD, SEARCH_NO, PATIENT_NUM, MNGITEM_NUM, LEND_NUM) VALUES ('" & USER_CD & "', 5, 9, 9, 9)")
        other.execNonQuery(False)
        Dim t As New Threading.Thread(Sub()
                                          Threading.Thread.Sleep(1500)
                                          other.ctlTran(clsDB.Enum_TranCtl.tranCom)
                                          other.Dispose()
                                      End Sub)
        t.Start()
        ' The search runs while the other connection's insert of slot 5 is still uncommitted. Join
        ' makes sure that commit and dispose have finished before the checks below.
        Dim texts As List(Of String) = search(frm, 5)
        t.Join()

        Assert.Contains(texts, Function(s) s.StartsWith("検索処理でデータが重複しました。"))
        ' Everything the search wrote for slot 5 was rolled back. Only the other connection's row,
        ' with count 9, is left.
        Assert.Empty(result(5))
        Assert.Empty(rows("SELECT * FROM LTT_SEARCH_CNT_INFO WHERE USER_CD = @USER_CD AND SEARCH_NO = 5").Rows)
        Assert.Equal("9", rows("SELECT PATIENT_NUM FROM LTT_RESULT_DSP WHERE USER_CD = @USER_CD AND SEARCH_NO = 5").Rows(0)(0).ToString)
        Assert.Equal("0", ctl(Of Label)(frm, "lbl040LSR010F010").Text)
    End Sub

    ''' <summary>AND は枠の結果を新しい条件に合うものに絞り、OR は足す。空の枠の AND/OR は E0010。</summary>
    <Fact>
    Public Sub Lsr010_AndNarrowsAndOrWidensTheSlot_AnEmptySlotIsE0010()
        Dim frm As LSR.LSR010F010 = showLsr()
        setPatientRange(frm, P1, P3)
        ' At this point slot 2 is still empty, so AND on it gives the "no data" error.
        press(frm, "btn051LSR010F010")
        Assert.Equal({"検索：該当するデータがありません。"}, takeErrList())

        search(frm, 2)
        '管理物 T92 を持つものだけに絞る：患者 1 の T92-1 と患者 3
        ctl(Of CheckBox)(frm, "chk002LSR010C010").Checked = False
        ' Unticking the patient range leaves only the item condition, so the AND keeps the slot
        ' rows that have T92: P1/T92/1 and P3/T92/1.
        ctl(Of CheckBox)(frm, "chk051LSR010C010").Checked = True
        Call New XSP.clsCom().setComboValue(ctl(Of BT_MultiComboBox)(frm, "cmb052LSR010C010"), "T92")
        Assert.Contains(press(frm, "btn051LSR010F010"), Function(t) t.StartsWith("検索処理が終了しました。"))
        Assert.Equal({P1 & "/T92/1/0", P3 & "/T92/1/0"}, result(2))
        Assert.Equal("2", ctl(Of Label)(frm, "lbl016LSR010F010").Text)

        '患者 2 の T91-1（内科）を足す
        Call New XSP.clsCom().setComboValue(ctl(Of BT_MultiComboBox)(frm, "cmb052LSR010C010"), "T91")
        ' setPatientRange ticks the range again while T91 stays selected, so the OR adds only rows
        ' matching both: P2's T91-1 with its loan 1. That makes three patients.
        setPatientRange(frm, P2, P2)
        Assert.Contains(press(frm, "btn052LSR010F010"), Function(t) t.StartsWith("検索処理が終了しました。"))
        Assert.Equal({P1 & "/T92/1/0", P2 & "/T91/1/1", P3 & "/T92/1/0"}, result(2))
        Assert.Equal("3", rows("SELECT PATIENT_NUM FROM LTT_RESULT_DSP WHERE USER_CD = @USER_CD AND SEARCH_NO = 2").Rows(0)(0).ToString)
    End Sub

    ''' <summary>クリア：枠の結果・表示・条件を消して件数を 0 に戻す。条件クリア：チェックと入力を初期に戻す。</summary>
    <Fact>
    Public Sub Lsr010_ClearDeletesTheSlot_ConditionClearResetsThePanel()
        Dim frm As LSR.LSR010F010 = showLsr()
        setPatientRange(frm, P1, P3)
        ' Two slots hold the same results, so the check can show that clearing slot 3 leaves slot
        ' 4 untouched.
        search(frm, 3)
        search(frm, 4)

        press(frm, "btn028LSR010F010")
        For Each t As String In {"LTT_RESULT_INFO", "LTT_RESULT_DSP", "LTT_RESULT_DSP2", "LTT_SEARCH_CNT_INFO"}
            Assert.Empty(rows("SELECT * FROM " & t & " WHERE USER_CD = @USER_CD AND SEARCH_NO = 3").Rows)
        Next
        Assert.NotEmpty(result(4))
        Assert.Equal("0", ctl(Of Label)(frm, "lbl024LSR010F010").Text)
        ' The cleared slot's count label goes back to "0" and its other label to empty.
        Assert.Equal("", ctl(Of Label)(frm, "lbl022LSR010F010").Text)

        press(frm, "btn046LSR010F010")
        Assert.False(ctl(Of CheckBox)(frm, "chk002LSR010C010").Checked)
        Assert.True(ctl(Of BT_Mask)(frm, "msk003LSR010C010").IsNullOrEmpty)
        Assert.False(frm.fLSR000C010(0))
    End Sub
#End Region

#Region "条件（LSR010F020）・一覧（LSR010F030）"
    ''' <summary>条件：枠の保存した条件を一覧に出し、「検索条件復元」で検索処理の条件に戻す。</summary>
    <Fact>
    Public Sub Lsr020_ShowsTheSlotsConditions_AndRestoresThem()
        Dim frm As LSR.LSR010F010 = showLsr()
        setPatientRange(frm, P2, P3)
        search(frm, 1)
        ' The panel is cleared so that the restore below must refill it from the slot's stored
        ' values.
        press(frm, "btn046LSR010F010")

        click(frm, "btn011LSR010F010")
        Dim cond As LSR.LSR010F020 = child(Of LSR.LSR010F020)()
        Dim lb As ListBox = ctl(Of ListBox)(cond, "lst001LSR010F020")
        Assert.Equal({"患者番号 が '" & P2 & "' から '" & P3 & "' まで"}, lb.Items.Cast(Of Object).Select(Function(o) lb.GetItemText(o)).ToArray())

        click(cond, "btn006LSR000F010")
        ' The restore button closes the condition screen, or at least hides it.
        Assert.True(cond.IsDisposed OrElse Not cond.Visible)
        Assert.True(ctl(Of CheckBox)(frm, "chk002LSR010C010").Checked)
        Assert.Equal(P2, ctl(Of BT_Mask)(frm, "msk003LSR010C010").Text)
        Assert.Equal(P3, ctl(Of BT_Mask)(frm, "msk005LSR010C010").Text)
        Assert.True(frm.fLSR000C010(0))
    End Sub

    ''' <summary>一覧：枠の件数（基本・管理物・貸出履歴）を出し、件数のある一覧ボタンを使えるようにする。更新は管理物が必要（E0001）。</summary>
    <Fact>
    Public Sub Lsr030_ShowsTheSlotCounts_UpdateNeedsAnItem()
        Dim frm As LSR.LSR010F010 = showLsr()
        Dim sum As LSR.LSR010F030 = showSummary(frm)
        ' The counts are 3 patients, 5 items and 3 loans. The last label counts loans matched by
        ' the conditions, and it is 0 because no loan-date condition was set.
        Assert.Equal({"3", "5", "3", "0"}, {"lbl007", "lbl011", "lbl015", "lbl017"}.Select(Function(n) ctl(Of Label)(sum, n & "LSR010F030").Text).ToArray())
        ' The only disabled button (btn018) is the one whose count is 0. The Lsr080 test uses it
        ' as the list of matched loans.
        Assert.Equal({True, True, True, False, True}, {"btn008", "btn012", "btn016", "btn018", "btn019"}.Select(Function(n) ctl(Of Button)(sum, n & "LSR010F030").Enabled).ToArray())
        ' The item combo lists only the items present in the slot, T91 and T92, in DSPORDER.
        Assert.Equal({"T91", "T92"}, CType(ctl(Of BT_MultiComboBox)(sum, "cmb027LSR010F030").DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("MNGITEM_CD").ToString).ToArray())

        ctl(Of BT_MultiComboBox)(sum, "cmb027LSR010F030").SelectedIndex = -1
        ' With no item selected, the update button shows the message and opens no lending screen.
        Assert.Contains("入力されていません。", press(sum, "btn024LSR010F030"))
        Assert.Empty(Application.OpenForms.OfType(Of PRINELIN.PRINELIN010F010)())
    End Sub

    ''' <summary>登録／貸出へ：貸出・返却・更新は PRINELIN010F010 をそのタブで、返却督促は PRINELIN020F010 を、検索番号を渡して開く。</summary>
    <Fact>
    Public Sub Lsr030_HandOffButtons_OpenTheLendingScreensWithTheSearchNumber()
        Dim frm As LSR.LSR010F010 = showLsr()
        Dim sum As LSR.LSR010F030 = showSummary(frm)
        ' Each of these three buttons opens PRINELIN010F010 on its own tab.
        For Each b In {New With {.btn = "btn022", .tab = "tpg077PRINELIN010F010"},
                       New With {.btn = "btn023", .tab = "tpg159PRINELIN010F010"},
                       New With {.btn = "btn024", .tab = "tpg201PRINELIN010F010"}}
            click(sum, b.btn & "LSR010F030")
            Dim lend As PRINELIN.PRINELIN010F010 = Application.OpenForms.OfType(Of PRINELIN.PRINELIN010F010)().Single()
            Assert.Equal(b.tab, ctl(Of TabControl)(lend, "tab001PRINELIN010F010").SelectedTab.Name)
            ' The screen is closed inside the loop so that the next iteration's Single finds only
            ' one.
            lend.Close()
            Application.DoEvents()
        Next
        click(sum, "btn025LSR010F030")
        Dim urge As PRINELIN.PRINELIN020F010 = child(Of PRINELIN.PRINELIN020F010)()
        Assert.True(urge.Visible)
    End Sub
#End Region

#Region "患者一覧（LSR010F040）と出力（LSR010F050）"
    ''' <summary>患者一覧：全員チェック済みで出し、全解除で出力すると E0005。並べ替え・表示項目・患者番号のクリックで患者画面。</summary>
    <Fact>
    Public Sub Lsr040_PatientList_TickSortColumnsAndPatientScreen()
        Dim frm As LSR.LSR010F010 = showLsr()
        click(showSummary(frm), "btn008LSR010F030")
        Dim lst As LSR.LSR010F040 = child(Of LSR.LSR010F040)()
        Dim grid As DataGridView = ctl(Of DataGridView)(lst, "dgv001LSR010F040")
        Assert.Equal({P1, P2, P3}, gridValues(grid, "PATIENT_NO"))
        ' "-1" is the stored value of a ticked row, so every patient starts ticked.
        Assert.Equal({"-1", "-1", "-1"}, gridValues(grid, "SELECTED"))

        click(lst, "btn005LSR000F020")
        ' After untick-all (btn005), output (btn014) refuses with this message. Tick-all (btn004)
        ' then restores -1 on every row.
        Assert.Equal({"対象データが選択されていません。"}, press(lst, "btn014LSR000F020").ToArray())
        click(lst, "btn004LSR000F020")
        Assert.Equal({"-1", "-1", "-1"}, gridValues(grid, "SELECTED"))

        '並べ替え：生年月日の降順
        click(lst, "btn006LSR000F020")
        Dim sortFrm As XSP.XSP020F010 = child(Of XSP.XSP020F010)()
        ctl(Of ComboBox)(sortFrm, "cmb007XSP020F010").SelectedValue = "BIRTH_DT"
        ctl(Of CheckBox)(sortFrm, "chk008XSP020F010").Checked = True
        click(sortFrm, "btn003XSP020F010")
        ' Descending birth dates put 1990 (P3) first, then 1975 (P2), then 1960 (P1).
        Assert.Equal({P3, P2, P1}, gridValues(grid, "PATIENT_NO"))

        '表示項目選択の画面を開く
        click(lst, "btn007LSR000F020")
        child(Of XSP.XSP040F010)().Close()
        Application.DoEvents()

        '患者番号のクリックで患者画面（登録へ＝更新）
        clickCell(grid, 0, "PATIENT_NO")
        Assert.Single(Application.OpenForms.OfType(Of XSP.XSP070F010)())
    End Sub

    ''' <summary>患者一覧：全解除の後に手でチェックした行は TrueValue（-1）で表に入り、出力がその行を対象にする。</summary>
    <Fact>
    Public Sub Lsr040_TickedByHand_TheOutputTakesTheRow()
        Dim frm As LSR.LSR010F010 = showLsr()
        click(showSummary(frm), "btn008LSR010F030")
        Dim lst As LSR.LSR010F040 = child(Of LSR.LSR010F040)()
        Dim grid As DataGridView = ctl(Of DataGridView)(lst, "dgv001LSR010F040")
        click(lst, "btn005LSR000F020")

        ' Rows are in P1, P2, P3 order, so row 1 is P2.
        tickByHand(grid, 1, "SELECTED")
        ' DataTable.Select checks the stored value rather than the grid's display, so it proves
        ' the hand tick wrote -1.
        Assert.Equal({P2}, CType(grid.DataSource, DataTable).Select("SELECTED = -1").Select(Function(r) r("PATIENT_NO").ToString).ToArray())
        Assert.Empty(press(lst, "btn014LSR000F020"))
        Assert.Single(Application.OpenForms.OfType(Of LSR.LSR010F050)())
    End Sub

    ''' <summary>患者一覧の出力：プレビュー・印刷（帳票 R050、作業表）、Excel（E050）、CSV。氏名「無し」は伏せる。</summary>
    <Fact>
    Public Sub Lsr050_PatientListOutput_ReportExcelAndCsv()
        Dim frm As LSR.LSR010F010 = showLsr()
        click(showSummary(frm), "btn008LSR010F030")
        Dim lst As LSR.LSR010F040 = child(Of LSR.LSR010F040)()
        click(lst, "btn014LSR000F020")
        Dim outFrm As LSR.LSR010F050 = child(Of LSR.LSR010F050)()
        ' This radio button is chosen before output. The masked names expected below follow from
        ' it.
        ctl(Of RadioButton)(outFrm, "rdo007LSR000F030").Checked = True

        Dim before As String() = printFiles()
        Dim files As String() = outputAll(outFrm, "LSR010R050")

        Assert.Contains("REPORT_NM=LSR010R050", File.ReadAllLines(files(0)))
        Assert.Contains("MODE=PRINT", File.ReadAllLines(files(1)))
        Using wb As XLWorkbook = openBook(files(2))
            Assert.Equal("3", wb.Worksheet("パラメータ").Cell("B2").GetFormattedString())
            Dim dat As IXLWorksheet = wb.Worksheet("データ")
            ' Row 1 is the header, so rows 2 to 4 hold the three patients in slot order. Column 10
            ' holds P1's birth date as a real date value.
            Assert.Equal({P1, P2, P3}, {2, 3, 4}.Select(Function(r) dat.Cell(r, 1).GetFormattedString()).ToArray())
            Assert.Equal("＊＊　＊＊＊", dat.Cell(2, 2).GetFormattedString())
            Assert.Equal(New DateTime(1960, 4, 1), dat.Cell(2, 10).GetDateTime())
        End Using
        ' The CSV is read as Shift_JIS. A header plus three patients makes four lines.
        Dim lines As String() = File.ReadAllLines(files(3), Text.Encoding.GetEncoding("shift_jis"))
        Assert.StartsWith("患者番号,氏名,氏名カナ,", lines(0))
        Assert.Equal(3, lines.Length - 1)
        ' lines(2) is P2's row. The name is masked with full-width asterisks and the kana with
        ' half-width ones, the gender appears as code 2 with 女, and the birth date is written as
        ' yyyy/MM/dd.
        Assert.StartsWith(P2 & ",＊＊　＊＊＊,** ***,", lines(2))
        Assert.Contains(",2,女,1975/08/15,", lines(2))
    End Sub

    ''' <summary>出力のタイトル：登録で XSP060F010 を開き、登録したタイトルが選択肢に入る。</summary>
    <Fact>
    Public Sub Lsr050_TitleUpkeep_AddsTheTitleToTheList()
        Dim frm As LSR.LSR010F010 = showLsr()
        click(showSummary(frm), "btn008LSR010F030")
        click(child(Of LSR.LSR010F040)(), "btn014LSR000F020")
        Dim outFrm As LSR.LSR010F050 = child(Of LSR.LSR010F050)()

        click(outFrm, "btn013LSR000F030")
        Dim titleFrm As XSP.XSP060F010 = child(Of XSP.XSP060F010)()
        ctl(Of TextBox)(titleFrm, "txt007XSP060F010").Text = "検索試験タイトル"
        click(titleFrm, "btn004XSP060F010")

        ' The title row carries LASTUPDUSER_CD TLSRU, which is how cleanup removes it.
        Assert.Equal(1, rows("SELECT * FROM XTM_LEDGERSHEET_TITLE WHERE FORM_ID = 'LSR010F050' AND TITLE = N'検索試験タイトル' AND LASTUPDUSER_CD = @USER_CD").Rows.Count)
        ' The output form's title combo already holds the new title when this check runs.
        Assert.Contains(CType(ctl(Of ComboBox)(outFrm, "cmb012LSR000F030").DataSource, DataTable).Rows.Cast(Of DataRow), Function(r) r.ItemArray.Contains("検索試験タイトル"))
    End Sub
#End Region

#Region "管理物一覧（LSR010F060・F070）・貸出一覧（LSR010F080・F090）"
    ''' <summary>管理物一覧：枠の管理物を出し、出力（R070/E070/CSV）と、患者番号のクリックで管理物の明細（PRINELIN010F060）を開く。</summary>
    <Fact>
    Public Sub Lsr060_ItemList_OutputAndItemDetail()
        Dim frm As LSR.LSR010F010 = showLsr()
        click(showSummary(frm), "btn012LSR010F030")
        Dim lst As LSR.LSR010F060 = child(Of LSR.LSR010F060)()
        Dim grid As DataGridView = ctl(Of DataGridView)(lst, "dgv001LSR010F060")
        ' The rows follow patient, item and serial order: P1's three items, then P2's and P3's.
        Assert.Equal({P1 & "/T91/1", P1 & "/T91/2", P1 & "/T92/1", P2 & "/T91/1", P3 & "/T92/1"},
                     grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, DataRowView)).Select(Function(v) v("PATIENT_NO").ToString & "/" & v("MNGITEM_CD").ToString & "/" & v("SERIAL_NO").ToString).ToArray())

        click(lst, "btn014LSR000F020")
        Dim files As String() = outputAll(child(Of LSR.LSR010F070)(), "LSR010R070")
        Assert.Contains("REPORT_NM=LSR010R070", File.ReadAllLines(files(0)))
        Using wb As XLWorkbook = openBook(files(2))
            ' B2 holds the row count, 5. The slot mixes T91 and T92, whose division titles differ,
            ' and B6 holds the generic 区分１. The loan list below, whose rows are all T91, expects
            ' T91's 診療科.
            Assert.Equal("5", wb.Worksheet("パラメータ").Cell("B2").GetFormattedString())
            Assert.Equal("区分１", wb.Worksheet("パラメータ").Cell("B6").GetFormattedString())
        End Using
        Assert.Equal(5, File.ReadAllLines(files(3), Text.Encoding.GetEncoding("shift_jis")).Length - 1)
        ' The output form is closed before the grid is clicked, so the detail screen becomes the
        ' only new form to look up.
        Application.OpenForms.OfType(Of LSR.LSR010F070)().Single().Close()
        Application.DoEvents()

        ' Row 1 is P1's T91 serial 2.
        clickCell(grid, 1, "PATIENT_NO")
        Dim detail As PRINELIN.PRINELIN010F060 = child(Of PRINELIN.PRINELIN010F060)()
        Assert.True(detail.Visible)
    End Sub

    ''' <summary>貸出一覧：すべて（枠の管理物の全貸出）・条件（検索で当たった貸出）・最新（管理物ごとの最後の貸出）と出力（R090/E090/CSV）。</summary>
    <Fact>
    Public Sub Lsr080_LoanList_AllMatchedLatest_AndOutput()
        Dim frm As LSR.LSR010F010 = showLsr()
        '貸出日 1971 年の貸出で検索（患者 1 の貸出 1 と患者 2 の貸出 1）
        ctl(Of CheckBox)(frm, "chk170LSR010C010").Checked = True
        ctl(Of BT_Date)(frm, "dte171LSR010C010").DateValue = New Date(1971, 1, 1)
        ctl(Of BT_Date)(frm, "dte173LSR010C010").DateValue = New Date(1971, 12, 31)
        search(frm, 1)
        click(frm, "btn010LSR010F010")
        Dim sum As LSR.LSR010F030 = child(Of LSR.LSR010F030)()
        Assert.Equal("2", ctl(Of Label)(sum, "lbl017LSR010F030").Text)

        ' Opens the loan list for a summary button and reads patient/loan-number pairs. In the
        ' single-line If, both Close and DoEvents run only for buttons other than btn018, so the
        ' matched list stays open.
        Dim loans = Function(btn As String) As String()
                        click(sum, btn)
                        Dim lst As LSR.LSR010F080 = Application.OpenForms.OfType(Of LSR.LSR010F080)().Single()
                        Dim ret As String() = ctl(Of DataGridView)(lst, "dgv001LSR010F080").Rows.Cast(Of DataGridViewRow) _
                            .Select(Function(r) CType(r.DataBoundItem, DataRowView)).Select(Function(v) v("PATIENT_NO").ToString & "/" & v("LENDSERIAL_NO").ToString).ToArray()
                        If btn <> "btn018LSR010F030" Then lst.Close() : Application.DoEvents()
                        Return ret
                    End Function
        ' btn016 lists every loan of the slot's items: P1's T91-1 loans 1 and 2, and P2's loan 1.
        Assert.Equal({P1 & "/1", P1 & "/2", P2 & "/1"}, loans("btn016LSR010F030"))
        ' btn019 keeps the latest loan of each item: P1's loan 2 (1972) and P2's only loan.
        Assert.Equal({P1 & "/2", P2 & "/1"}, loans("btn019LSR010F030"))
        ' btn018 lists only the loans the 1972-free date range matched.
        Assert.Equal({P1 & "/1", P2 & "/1"}, loans("btn018LSR010F030"))

        ' This picks up the matched list that the lambda left open.
        Dim matched As LSR.LSR010F080 = child(Of LSR.LSR010F080)()
        click(matched, "btn014LSR000F020")
        Dim files As String() = outputAll(child(Of LSR.LSR010F090)(), "LSR010R090")
        ' Index 1 is the print record. Index 0 is the preview record.
        Assert.Contains("REPORT_NM=LSR010R090", File.ReadAllLines(files(1)))
        Using wb As XLWorkbook = openBook(files(2))
            ' Two matched loans, both on T91, so B5 holds T91's division title.
            Assert.Equal("2", wb.Worksheet("パラメータ").Cell("B2").GetFormattedString())
            Assert.Equal("診療科", wb.Worksheet("パラメータ").Cell("B5").GetFormattedString())
        End Using
        Assert.Equal(2, File.ReadAllLines(files(3), Text.Encoding.GetEncoding("shift_jis")).Length - 1)
        Application.OpenForms.OfType(Of LSR.LSR010F090)().Single().Close()
        Application.DoEvents()

        '患者番号のクリックで貸出の明細（参照）
        clickCell(ctl(Of DataGridView)(matched, "dgv001LSR010F080"), 0, "PATIENT_NO")
        Dim detail As PRINELIN.PRINELIN010F060 = child(Of PRINELIN.PRINELIN010F060)()
        Assert.True(detail.Visible)
        detail.Close()
        Application.DoEvents()

        '検索へ：一覧と一覧選択を閉じて検索処理に戻る
        click(matched, "btn016LSR000F020")
        Assert.Empty(Application.OpenForms.OfType(Of LSR.LSR010F030)())
        Assert.True(frm.Enabled)
    End Sub

    ''' <summary>管理物一覧（E070）・貸出一覧（E090）の Excel：貸出場所の略称の列の後、貸出日は日付の書式の列（67・66 列目）に入る。</summary>
    <Fact>
    Public Sub Lsr_ExcelLoanColumns_LandUnderTheirFormats()
        Dim frm As LSR.LSR010F010 = showLsr()
        Dim sum As LSR.LSR010F030 = showSummary(frm)
        For Each c In {New With {.btn = "btn012LSR010F030", .col = 67, .issue = New Date(1972, 3, 1)},
                       New With {.btn = "btn016LSR010F030", .col = 66, .issue = New Date(1971, 1, 10)}}
            click(sum, c.btn)
            ' Last picks the most recently opened list of either type, since each loop opens a
            ' different list type.
            Dim lst As Form = Application.OpenForms.Cast(Of Form).Last(Function(f) TypeOf f Is LSR.LSR010F060 OrElse TypeOf f Is LSR.LSR010F080)
            opened.Add(lst)
            click(lst, "btn014LSR000F020")
            Dim outFrm As Form = Application.OpenForms.Cast(Of Form).Last(Function(f) TypeOf f Is LSR.LSR010F070 OrElse TypeOf f Is LSR.LSR010F090)
            opened.Add(outFrm)
            Dim before As String() = printFiles()
            Dim xls As String = New XSP.clsCom().setExcelPutPath(ctl(Of TextBox)(outFrm, "txt019LSR000F030").Text & ".xls")
            madeFiles.Add(xls)
            Assert.Contains(press(outFrm, "btn023LSR000F030"), Function(t) t.StartsWith("Excel出力処理が終了しました。"))
            ' Every file that appeared in the print folder during the export is registered for
            ' deletion.
            madeFiles.AddRange(printFiles().Except(before))
            Using wb As XLWorkbook = openBook(xls)
                ' Row 2 is the first data row. For the item list it shows P1's T91-1 with its
                ' latest loan date, 1972-03-01. For the loan list it shows P1's first loan,
                ' 1971-01-10.
                Assert.Equal(c.issue, wb.Worksheet("データ").Cell(2, c.col).GetDateTime())
            End Using
            outFrm.Close()
            lst.Close()
            Application.DoEvents()
        Next
    End Sub
#End Region

#Region "検索の規則"
    ''' <summary>
    ''' 条件の SQL：範囲（両方・片方・空は IS NULL）、あいまい（前方・後方・部分・完全一致）、以外、有無。
    ''' 2 つのタブに条件があれば両方に当たった組だけが残る。
    ''' </summary>
    <Fact>
    Public Sub Lsr_ConditionSql_PerSearchKind_AndTabsIntersect()
        Dim frm As LSR.LSR010F010 = showLsr()
        ' Both lambdas call getSearchInfo on every use, so they reflect the controls' state at the
        ' moment they are called.
        Dim where = Function() frm.fLSR000C010.getSearchInfo().DBParam.Where(Function(p) Not String.IsNullOrEmpty(p.Sql_Where)).Select(Function(p) p.Sql_Where.Trim()).ToArray()
        Dim param = Function(name As String) frm.fLSR000C010.getSearchInfo().DBParam.First(Function(p) p.Param_Name = name).Value

        ctl(Of CheckBox)(frm, "chk002LSR010C010").Checked = True
        ctl(Of BT_Mask)(frm, "msk003LSR010C010").Text = P1
        ' With only the lower bound filled, the condition compares BI.PATIENT_NO with >= against
        ' @PATIENT_NO_FROM.
        Assert.Contains(where(), Function(s) s.Contains("BI.PATIENT_NO") AndAlso s.Contains(">=") AndAlso s.Contains("@PATIENT_NO_FROM"))
        ctl(Of BT_Mask)(frm, "msk003LSR010C010").Text = ""
        ' With the range ticked but both bounds empty, the condition becomes IS NULL.
        Assert.Contains(where(), Function(s) s.Contains("BI.PATIENT_NO") AndAlso s.Contains("IS NULL"))
        ctl(Of CheckBox)(frm, "chk002LSR010C010").Checked = False

        ctl(Of CheckBox)(frm, "chk013LSR010C010").Checked = True
        ctl(Of TextBox)(frm, "txt014LSR010C010").Text = "検索"
        Dim lik As BT_Like = ctl(Of BT_Like)(frm, "lik015LSR010C010")
        Dim patterns As New List(Of String)
        ' For the input "検索", forward gives "検索%", backward "%検索", both "%検索%", and exact leaves
        ' it unchanged.
        For Each m As BT_Like.Enum_MatchingCriteria In {BT_Like.Enum_MatchingCriteria.cForward, BT_Like.Enum_MatchingCriteria.cBackward,
                                                        BT_Like.Enum_MatchingCriteria.cBoth, BT_Like.Enum_MatchingCriteria.cExact}
            lik.MatchingCriteria = m
            patterns.Add(param("@PATIENT_NM"))
        Next
        Assert.Equal({"検索%", "%検索", "%検索%", "検索"}, patterns.ToArray())
        ctl(Of CheckBox)(frm, "chk013LSR010C010").Checked = False

        '2 つのタブ：基本（患者 1～3）と管理物（T92）→ T92 を持つ患者 1・3 の T92 だけ
        setPatientRange(frm, P1, P3)
        ctl(Of CheckBox)(frm, "chk051LSR010C010").Checked = True
        Call New XSP.clsCom().setComboValue(ctl(Of BT_MultiComboBox)(frm, "cmb052LSR010C010"), "T92")
        ' The basic tab alone would match all of P1 to P3. The item tab keeps only T92, so the
        ' intersection is P1/T92/1 and P3/T92/1.
        search(frm, 1)
        Assert.Equal({P1 & "/T92/1/0", P3 & "/T92/1/0"}, result(1))
    End Sub
#End Region

End Class

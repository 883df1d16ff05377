Imports System.IO

''' <summary>
''' 009_PRINELIN：返却督促（PRINELIN020F010）（行と補助は PrinelinTests.vb）。
''' </summary>
Partial Public Class PrinelinTests

    ''' <summary>
    ''' Serial 1 is the only lending that is unreturned and past its expected return date, so it is
    ''' the only row the search may list and the only one whose URGEDBACK_DT may be set. The head
    ''' comment this test saves goes to the shared XTM_PREMISES row, so the Finally block puts that
    ''' row back.
    ''' </summary>
    <Fact>
    Public Sub Remind_SelectsOverdueUnreturnedLendings_RecordsDateAndPrintsList()
        ' 2001/03/01～02 の貸出：1 は予定日超過、2 は予定日前、3 は返却済み
        For i As Integer = 1 To 3
            ' Each lending needs its item row first, because addLend marks that row with status 02
            ' after inserting the lending.
            addItem(PT2, i)
        Next
        addLend(PT2, 1, 1, "EQ0000001", #3/1/2001#, #3/8/2001#)
        ' An expected return five days after the run date keeps serial 2 not yet due on any day
        ' the test runs, while its issue day stays fixed beside the other two.
        addLend(PT2, 2, 1, "EQ0000002", #3/2/2001#, Today.AddDays(5))
        addLend(PT2, 3, 1, "EQ0000003", #3/1/2001#, #3/8/2001#)
        ' Serial 3 gets its return date only after addLend, so it is issued in the same span as
        ' serial 1 but counts as returned and must be left out.
        exec("UPDATE LTI_LENDINFO SET BACK_DT = '2001-03-05' WHERE PATIENT_NO = '" & PT2 & "' AND SERIAL_NO = 3")

        ' show records the form in opened, so Dispose closes it even when an assertion fails.
        Dim frm As PRINELIN.PRINELIN020F010 = show(New PRINELIN.PRINELIN020F010)
        ctl(Of CheckBox)(frm, "chk005PRINELIN020F010").Checked = True
        ctl(Of NumericUpDown)(frm, "nud006PRINELIN020F010").Value = 1
        ctl(Of CheckBox)(frm, "chk007PRINELIN020F010").Checked = True
        ' The two date pickers get the first and last issue days used above, so all three lendings
        ' match them and only return state and due date tell them apart.
        ctl(Of BT_Date)(frm, "dte008PRINELIN020F010").DateValue = #3/1/2001#
        ctl(Of BT_Date)(frm, "dte010PRINELIN020F010").DateValue = #3/2/2001#
        ' One watcher spans both the search and the recording click, so the messages of both steps
        ' are collected and checked together.
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            ctl(Of Button)(frm, "btn011PRINELIN020F010").PerformClick()
            Application.DoEvents()
            Dim found As DataRow() = listRows(frm, "dgv035PRINELIN020F010")
            ' Each row is turned into "patient serial" text, so the assertion fails on an extra
            ' row, a missing row or a wrong order.
            Assert.Equal({PT2 & " 1"}, found.Select(Function(r) r("PATIENT_NO").ToString & " " & r("SERIAL_NO").ToString).ToArray())

            ' The date set here is the value later expected in URGEDBACK_DT of serial 1.
            ctl(Of BT_Date)(frm, "dte037PRINELIN020F010").DateValue = Today
            ctl(Of Button)(frm, "btn038PRINELIN020F010").PerformClick()
            Application.DoEvents()
            Assert.True(w.Saw("返却督促"), String.Join("|", w.Texts))
        End Using
        ' ORDER BY SERIAL_NO makes indexes 0, 1 and 2 stand for serials 1, 2 and 3.
        Dim lend As DataRow() = query("SELECT SERIAL_NO, URGEDBACK_DT FROM LTI_LENDINFO WHERE PATIENT_NO = '" & PT2 & "' ORDER BY SERIAL_NO")
        Assert.Equal(Today, CDate(lend(0)("URGEDBACK_DT")))
        ' Serial 2 (not yet due) and serial 3 (returned) must keep a NULL reminder date.
        Assert.True(IsDBNull(lend(1)("URGEDBACK_DT")) AndAlso IsDBNull(lend(2)("URGEDBACK_DT")), "督促対象外")

        ' 頭書登録（XSP050F010）の上部コメントがレポートのヘッダーに載る
        Dim premises As DataRow = query("SELECT * FROM XTM_PREMISES WHERE FORM_ID = 'PRINELIN020F010' AND ID_NO = 1").FirstOrDefault()
        ' The premises row was read before the edit. FirstOrDefault gives Nothing when no row
        ' existed, and restorePremises then only deletes.
        Try
            ' child clicks the button and returns the single open XSP050F010 whose Owner is this
            ' form. It also adds that form to opened.
            Dim head As XSP.XSP050F010 = child(Of XSP.XSP050F010)(frm, "btn044PRINELIN020F010")
            ctl(Of TextBox)(head, "txt006XSP050F010").Text = "試験の督促"
            Using w As New MsgBoxWatcher(DialogResult.Yes)
                ctl(Of Button)(head, "btn003XSP050F010").PerformClick()
                Application.DoEvents()
            End Using

            ' 督促後の一覧を印刷（レポート）と Excel に出す
            Assert.True(ctl(Of Button)(frm, "btn046PRINELIN020F010").Enabled)
            ' The print folder is listed before output, so the files made by the two clicks below
            ' can be found by set difference.
            Dim before As HashSet(Of String) = printFiles()
            Using w As New MsgBoxWatcher()
                ' The first click, with rdo042, must leave a report request whose REPORT_NM and
                ' MODE are PRINELIN020R010 PRINT. The second click, with rdo043, must leave an
                ' .xlsx file.
                ctl(Of RadioButton)(frm, "rdo042PRINELIN020F010").Checked = True
                ctl(Of Button)(frm, "btn046PRINELIN020F010").PerformClick()
                ctl(Of RadioButton)(frm, "rdo043PRINELIN020F010").Checked = True
                ctl(Of Button)(frm, "btn046PRINELIN020F010").PerformClick()
                Application.DoEvents()
                ' Assert.All also passes on an empty list, so this only requires that every
                ' message shown is the completion message.
                Assert.All(w.Texts, Sub(t) Assert.StartsWith("印刷処理が終了", t))
            End Using
            Assert.Contains("PRINELIN020R010 PRINT", newRequests(before))
            Assert.Contains(printFiles().Except(before), Function(f) f.EndsWith(".xlsx"))
            ' The header and list work rows are filtered by this host and report id, so rows left
            ' by other terminals or reports do not count.
            Dim work As String = " WHERE HOST_NM = '" & clsConst.CST_HOST_NM & "' AND PRT_ID = 'PRINELIN020R010'"
            ' COMMENT_TOP holds the text typed into the head form. This shows that the saved
            ' premises comment reached the report header.
            Assert.Equal("試験の督促", query("SELECT COMMENT_TOP FROM XTW_HEADER_WORK" & work)(0)(0))
            ' ヘッダーの督促日は日本語環境の短い日付（yyyy/MM/dd）
            Assert.Equal(Today.ToString("yyyy/MM/dd"), query("SELECT STR1 FROM XTW_HEADER_WORK" & work)(0)(0))
            ' Only PT2 is in the reminder list work, one row, because only serial 1 was recorded.
            Assert.Equal({PT2}, query("SELECT PATIENT_NO FROM LTW_URGEDBACK_LIST_WORK" & work).Select(Function(r) r(0).ToString).ToArray())
        Finally
            ' This runs whether or not the asserts above passed, so the premises row is back in
            ' place for later tests.
            restorePremises(premises)
        End Try
    End Sub

    ''' <summary>督促一覧の Excel：データ シートの貸出の項目は所在場所名・略名（CJ・CK）の後、貸出日は CM</summary>
    <Fact>
    Public Sub Remind_ExcelDataSheet_LendingFieldsAfterLocationShortName()
        ' A single overdue lending, so the workbook holds exactly one data row to inspect.
        addItem(PT2, 1)
        addLend(PT2, 1, 1, "EQ0000061", #3/1/2001#, #3/8/2001#)
        Dim frm As PRINELIN.PRINELIN020F010 = show(New PRINELIN.PRINELIN020F010)
        ' The same radio button and number field as in the by-number test, so entering PT2 lists
        ' its lending without any date conditions.
        ctl(Of RadioButton)(frm, "rdo013PRINELIN020F010").Checked = True
        enter(frm, "msk015PRINELIN020F010", PT2)
        ctl(Of BT_Date)(frm, "dte037PRINELIN020F010").DateValue = Today
        Dim before As HashSet(Of String) = printFiles()
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            ' The reminder is recorded before the Excel output, so the workbook reflects the list
            ' after recording.
            ctl(Of Button)(frm, "btn038PRINELIN020F010").PerformClick()
            ctl(Of RadioButton)(frm, "rdo043PRINELIN020F010").Checked = True
            ctl(Of Button)(frm, "btn046PRINELIN020F010").PerformClick()
            Application.DoEvents()
            Assert.True(w.Saw("印刷処理が終了"), String.Join("|", w.Texts))
        End Using
        ' Single fails unless exactly one new .xlsx appeared, which also checks that only one
        ' workbook was written.
        Dim book As String = printFiles().Except(before).Single(Function(f) f.EndsWith(".xlsx"))
        ' The bytes are loaded into memory, so the workbook is read without keeping the print file
        ' open.
        Using wb As New ClosedXML.Excel.XLWorkbook(New MemoryStream(File.ReadAllBytes(book)))
            Dim dat As ClosedXML.Excel.IXLWorksheet = wb.Worksheet("データ")
            ' CJ and CK must hold the name and short name of location Q01 from the constructor
            ' data, and CL the text 1. The lending fields then start in CM.
            Assert.Equal({"試験外来室", "試外", "1"}, {"CJ2", "CK2", "CL2"}.Select(Function(c) dat.Cell(c).GetFormattedString()).ToArray())
            ' GetDateTime works only if CM holds a real date value and not text, so the issue date
            ' must be written as a date.
            Assert.Equal(#3/1/2001#, dat.Cell("CM2").GetDateTime())
        End Using
    End Sub

    ''' <summary>督促を記録した後の全クリア・選択外クリア（現在の行のチェックを外しても）と再検索（日付、番号）</summary>
    <Fact>
    Public Sub Remind_ClearAfterRecording_SearchesAgainByDateAndNumber()
        For i As Integer = 1 To 2
            addItem(PT2, i)
            ' Both lendings share one issue day, and their slips differ only in the last digit
            ' (EQ0000041, EQ0000042).
            addLend(PT2, i, 1, "EQ000004" & i, #3/1/2001#, #3/8/2001#)
        Next
        Dim frm As PRINELIN.PRINELIN020F010 = show(New PRINELIN.PRINELIN020F010)
        ctl(Of CheckBox)(frm, "chk005PRINELIN020F010").Checked = True
        ctl(Of NumericUpDown)(frm, "nud006PRINELIN020F010").Value = 1
        ctl(Of CheckBox)(frm, "chk007PRINELIN020F010").Checked = True
        ctl(Of BT_Date)(frm, "dte008PRINELIN020F010").DateValue = #3/1/2001#
        ' Both date pickers get the same day, so the range covers exactly that one issue day.
        ctl(Of BT_Date)(frm, "dte010PRINELIN020F010").DateValue = #3/1/2001#
        ' The lambda reads the grid again on every call and sorts the serials, so display order
        ' does not affect the comparison.
        Dim serials As Func(Of Integer()) = Function() listRows(frm, "dgv035PRINELIN020F010").Select(Function(r) CInt(r("SERIAL_NO"))).OrderBy(Function(n) n).ToArray()
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            ctl(Of Button)(frm, "btn011PRINELIN020F010").PerformClick()
            Application.DoEvents()
            ctl(Of BT_Date)(frm, "dte037PRINELIN020F010").DateValue = Today
            ctl(Of Button)(frm, "btn038PRINELIN020F010").PerformClick()
            Application.DoEvents()
            Assert.True(w.Saw("返却督促処理が終了"), String.Join("|", w.Texts))
        End Using
        ' This watcher has no answer set. Assert.Empty at the end shows that the clears and
        ' searches raised no message at all.
        Using w As New MsgBoxWatcher()
            ' 全クリア、選択外クリアのそれぞれの後に日付で検索し、最後に全クリアして番号で検索する
            For Each clear As String In {"btn030PRINELIN020F010", "btn029PRINELIN020F010"}
                ctl(Of Button)(frm, clear).PerformClick()
                ctl(Of Button)(frm, "btn011PRINELIN020F010").PerformClick()
                Application.DoEvents()
                Assert.Equal({1, 2}, serials())
            Next
            ' 現在の行（最後の行）のチェックを手で外して選択外クリア（クリックでフォーカスはボタンに移る）
            LsrTests.tickByHand(ctl(Of DataGridView)(frm, "dgv035PRINELIN020F010"), 1, "SELECTED")
            ' PerformClick alone does not move focus, so Focus is called first to match a real
            ' click on the button.
            ctl(Of Button)(frm, "btn029PRINELIN020F010").Focus()
            ctl(Of Button)(frm, "btn029PRINELIN020F010").PerformClick()
            ' The unticked current row must be dropped by the clear of unselected rows, leaving
            ' one row.
            Assert.Single(serials())
            ctl(Of Button)(frm, "btn030PRINELIN020F010").PerformClick()
            ctl(Of RadioButton)(frm, "rdo013PRINELIN020F010").Checked = True
            ' After a full clear, searching by PT2 must bring back both serials.
            enter(frm, "msk015PRINELIN020F010", PT2)
            Assert.Equal({1, 2}, serials())
            Assert.Empty(w.Texts)
        End Using
    End Sub

    ''' <summary>頭書（XTM_PREMISES の PRINELIN020F010・識別番号 1）をテスト前の行に戻す</summary>
    Private Shared Sub restorePremises(ByVal saved As DataRow)
        ' Deleting first lets one INSERT restore the row whether or not the test created one.
        exec("DELETE FROM XTM_PREMISES WHERE FORM_ID = 'PRINELIN020F010' AND ID_NO = 1")
        ' Nothing means no premises row existed before the test, so removing it restores that
        ' state.
        If saved Is Nothing Then Return
        ' Only these five comment columns are restored besides the keys. Other columns take their
        ' defaults.
        Dim cols As String() = {"COMMENT_TOP", "COMMENT_LEFT", "COMMENT_RIGHT", "COMMENT1", "COMMENT2"}
        ' DBNull becomes the literal NULL. Other values become N'...' literals with single quotes
        ' doubled, so a comment such as O'Hara survives the round trip.
        exec("INSERT INTO XTM_PREMISES (FORM_ID, ID_NO, " & String.Join(", ", cols) & ") VALUES ('PRINELIN020F010', 1, " &
             String.Join(", ", cols.Select(Function(c) If(IsDBNull(saved(c)), "NULL", "N'" & saved(c).ToString.Replace("'", "''") & "'"))) & ")")
    End Sub

    <Fact>
    Public Sub Remind_ByPatientNumber_RowsReturnedDeletedOrLentAfterTheDateGoToTheErrorList()
        ' Five lendings: serial 2 is issued after the reminder date set later, 3 is returned and 4
        ' is deleted after listing, and 5 is unticked. Only serial 1 may be recorded.
        For i As Integer = 1 To 5
            addItem(PT2, i)
            ' Serial 2 is issued on the tenth, after the reminder date set below. All others are
            ' issued on the first.
            addLend(PT2, i, 1, "EQ000001" & i, If(i = 2, #3/10/2001#, #3/1/2001#), #3/8/2001#)
        Next
        Dim frm As PRINELIN.PRINELIN020F010 = show(New PRINELIN.PRINELIN020F010)
        ctl(Of RadioButton)(frm, "rdo013PRINELIN020F010").Checked = True
        Using w As New MsgBoxWatcher()
            ' Entering the number must list the rows without raising any message.
            enter(frm, "msk015PRINELIN020F010", PT2)
            Assert.Empty(w.Texts)
        End Using
        Dim found As DataRow() = listRows(frm, "dgv035PRINELIN020F010")
        ' All five are listed, serial 2 included, because the reminder date is not set yet.
        Assert.Equal({1, 2, 3, 4, 5}, found.Select(Function(r) CInt(r("SERIAL_NO"))).OrderBy(Function(n) n).ToArray())
        ' 5 は一覧のチェックを手で外す
        LsrTests.tickByHand(ctl(Of DataGridView)(frm, "dgv035PRINELIN020F010"), Array.FindIndex(found, Function(r) CInt(r("SERIAL_NO")) = 5), "SELECTED")

        ' 一覧に出した後、別の端末で 3 が返却され 4 が削除された。2 は督促日より後の貸出
        exec("UPDATE LTI_LENDINFO SET BACK_DT = '2001-03-04' WHERE PATIENT_NO = '" & PT2 & "' AND SERIAL_NO = 3")
        exec("DELETE FROM LTI_LENDINFO WHERE PATIENT_NO = '" & PT2 & "' AND SERIAL_NO = 4")
        ' The reminder date falls after the issue day of serials 1, 3, 4 and 5 but before that of
        ' serial 2.
        ctl(Of BT_Date)(frm, "dte037PRINELIN020F010").DateValue = #3/5/2001#
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            ctl(Of Button)(frm, "btn038PRINELIN020F010").PerformClick()
            Application.DoEvents()
            Assert.True(w.Saw("返却督促"), String.Join("|", w.Texts))
        End Using
        ' After the delete, four rows remain, so indexes 0 to 3 stand for serials 1, 2, 3 and 5.
        Dim lend As DataRow() = query("SELECT SERIAL_NO, URGEDBACK_DT FROM LTI_LENDINFO WHERE PATIENT_NO = '" & PT2 & "' ORDER BY SERIAL_NO")
        Assert.Equal(#3/5/2001#, CDate(lend(0)("URGEDBACK_DT")))
        Assert.True(IsDBNull(lend(1)("URGEDBACK_DT")) AndAlso IsDBNull(lend(2)("URGEDBACK_DT")), "督促日より後の貸出・返却済み")
        Assert.True(IsDBNull(lend(3)("URGEDBACK_DT")), "チェックを外した行")
        ' opening returns Nothing when no error form owned by frm is open, which Assert.NotNull
        ' then rejects.
        Dim errs As PRINELIN.PRINELIN010F100 = opening(Of PRINELIN.PRINELIN010F100)(frm)
        Assert.NotNull(errs)
        ' Three error rows: serial 2 (lent after the date), 3 (returned) and 4 (deleted). The
        ' unticked serial 5 is not among them.
        Assert.Equal(3, ctl(Of DataGridView)(errs, "dgv001PRINELIN010F100").Rows.Count)
    End Sub

    ''' <summary>検索処理（LSR010F030）の「返却督促へ」と同じく、検索番号を渡して所有者の nextForm で開く</summary>
    <Fact>
    Public Sub Remind_FromSearchResult_ListsUnreturnedLendingsOfThatSearchOnly()
        ' 91 is only a search number under which rows can be inserted and later deleted without
        ' touching others.
        Const SEARCH_NO As Integer = 91
        For i As Integer = 1 To 3
            addItem(PT2, i)
            ' All three lendings are overdue, with the expected return three days before the run
            ' date.
            addLend(PT2, i, 1, "EQ000002" & i, Today.AddDays(-10), Today.AddDays(-3))
        Next
        ' Serial 2 becomes returned, so it is in the search result but must not be listed.
        exec("UPDATE LTI_LENDINFO SET BACK_DT = '" & Today.ToString("yyyy-MM-dd") & "' WHERE PATIENT_NO = '" & PT2 & "' AND SERIAL_NO = 2")
        Try
            For i As Integer = 1 To 2
                ' Result rows cover serials 1 and 2 only, under ADMIN as logged in by the
                ' constructor. Serial 3 is overdue but outside the search.
                exec("INSERT INTO LTT_RESULT_INFO (USER_CD, SEARCH_NO, PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO) VALUES ('ADMIN', " & SEARCH_NO & ", '" & PT2 & "', 'Q91', " & i & ", 1)")
            Next
            Dim owner As frmBase = show(New frmBase)
            ' The form is built with the search number and is not passed through show, so it is
            ' added to opened by hand and Dispose still closes it.
            Dim urge As New PRINELIN.PRINELIN020F010(SEARCH_NO)
            opened.Add(urge)
            Using w As New MsgBoxWatcher()
                ' nextForm must return True and open the form without any message.
                Assert.True(owner.nextForm(urge))
                Application.DoEvents()
                Assert.Empty(w.Texts)
            End Using
            Assert.Equal({PT2 & " 1"}, listRows(urge, "dgv035PRINELIN020F010").Select(Function(r) r("PATIENT_NO").ToString & " " & r("SERIAL_NO").ToString).ToArray())
            urge.Close()
            Application.DoEvents()
            ' After the reminder form closes, the owner must be enabled again.
            Assert.True(owner.Enabled)
        Finally
            ' The result rows are not covered by cleanup, so they are removed here even when an
            ' assertion fails.
            exec("DELETE FROM LTT_RESULT_INFO WHERE USER_CD = 'ADMIN' AND SEARCH_NO = " & SEARCH_NO)
        End Try
    End Sub

End Class

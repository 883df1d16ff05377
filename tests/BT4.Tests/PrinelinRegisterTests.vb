Imports System.IO

''' <summary>
''' 009_PRINELIN：明細登録タブと明細一覧・明細情報（F030／F050／F060／F070／F080／F110／F140）（行と補助は PrinelinTests.vb）。
''' </summary>
Partial Public Class PrinelinTests

    <Fact>
    Public Sub Register_AddsChartsWithNextSerialAndListsThem()
        Dim frm As PRINELIN.PRINELIN010F010 = show(New PRINELIN.PRINELIN010F010)
        ' Entering PT1 looks up the patient, and the name label shows the result.
        enter(frm, "msk058PRINELIN010F010", PT1)
        Assert.Equal("登録　一郎", ctl(Of Label)(frm, "lbl059PRINELIN010F010").Text)
        setCombo(frm, "cmb006PRINELIN010F010", ITEM)
        setCombo(frm, "cmb009PRINELIN010F010", "01")
        ctl(Of TextBox)(frm, "txt015PRINELIN010F010").Text = "1"
        ctl(Of TextBox)(frm, "txt017PRINELIN010F010").Text = "A-100"
        ' Registers twice with no message, changing txt015 from "1" to "2" between clicks.
        Using w As New MsgBoxWatcher()
            ctl(Of Button)(frm, "btn060PRINELIN010F010").PerformClick()
            ctl(Of TextBox)(frm, "txt015PRINELIN010F010").Text = "2"
            ctl(Of Button)(frm, "btn060PRINELIN010F010").PerformClick()
            Assert.Empty(w.Texts)
        End Using

        Dim rows As DataRow() = query("SELECT * FROM LTI_MNGITEMINFO WHERE PATIENT_NO = '" & PT1 & "' ORDER BY SERIAL_NO")
        ' The second registration takes the next serial number for the patient, and DIV2_CD stores
        ' the txt015 value each time.
        Assert.Equal({1, 2}, rows.Select(Function(r) CInt(r("SERIAL_NO"))).ToArray())
        Assert.Equal({"1", "2"}, rows.Select(Function(r) r("DIV2_CD").ToString).ToArray())
        Assert.All(rows, Sub(r) Assert.Equal("01", r("MNGSTATUS_CD")))
        Dim added As DataRow() = listRows(frm, "dgv063PRINELIN010F010")
        ' The registered list shows both entries as "追" for PT1, and the patient's chart list
        ' dgv386 shows two rows.
        Assert.Equal({"追", "追"}, added.Select(Function(r) r("PROCDIV").ToString).ToArray())
        Assert.Equal({PT1, PT1}, added.Select(Function(r) r("PATIENT_NO").ToString).ToArray())
        Assert.Equal(2, listRows(frm, "dgv386PRINELIN010F010").Length)
    End Sub

    <Fact>
    Public Sub Register_PrintsRegisteredList_ReportWithoutNames_Excel()
        Dim frm As PRINELIN.PRINELIN010F010 = show(New PRINELIN.PRINELIN010F010)
        enter(frm, "msk058PRINELIN010F010", PT1)
        setCombo(frm, "cmb006PRINELIN010F010", ITEM)
        setCombo(frm, "cmb009PRINELIN010F010", "01")
        ctl(Of TextBox)(frm, "txt015PRINELIN010F010").Text = "1"
        ctl(Of Button)(frm, "btn060PRINELIN010F010").PerformClick()
        ctl(Of Button)(frm, "btn351PRINELIN010F010").PerformClick()
        ' Snapshot of the print files, so only files created by this test are checked.
        Dim before As HashSet(Of String) = printFiles()
        Using w As New MsgBoxWatcher()
            ' レポート（氏名印字なし）・Excel（氏名印字あり）
            ctl(Of RadioButton)(frm, "rdo067PRINELIN010F010").Checked = True
            ctl(Of RadioButton)(frm, "rdo075PRINELIN010F010").Checked = True
            ctl(Of Button)(frm, "btn070PRINELIN010F010").PerformClick()
            Dim work As DataRow() = query("SELECT PATIENT_NM, DIV1_NM FROM LTW_ADDLIST_WORK WHERE PATIENT_NO = '" & PT1 & "'")
            Assert.Equal({"＊＊　＊＊＊ 内科"}, work.Select(Function(r) r(0).ToString & " " & r(1).ToString).ToArray())
            ' rdo068 with rdo074 is the Excel output, checked by the .xlsx file below.
            ctl(Of RadioButton)(frm, "rdo068PRINELIN010F010").Checked = True
            ctl(Of RadioButton)(frm, "rdo074PRINELIN010F010").Checked = True
            ctl(Of Button)(frm, "btn070PRINELIN010F010").PerformClick()
            Application.DoEvents()
            ' Every message must start with "印刷処理が終了". No message at all also passes.
            Assert.All(w.Texts, Sub(t) Assert.StartsWith("印刷処理が終了", t))
        End Using
        ' The report is checked through a new PRINELIN010R010 PRINT request, and the Excel output
        ' through a new .xlsx file.
        Assert.Contains("PRINELIN010R010 PRINT", newRequests(before))
        Assert.Contains(printFiles().Except(before), Function(f) f.EndsWith(".xlsx"))
        ' Removes the work rows the report printing left for PT1.
        exec("DELETE FROM LTW_ADDLIST_WORK WHERE PATIENT_NO = '" & PT1 & "'")
    End Sub

    <Fact>
    Public Sub Detail_F060UpdatesChart_F070F080EditReturnDate_CancelReturn_DeleteLending_ThenDeletesChart()
        ' One chart with two lendings, serial 1 dated earlier than serial 2.
        addItem(PT1, 1)
        addLend(PT1, 1, 1, "EQ0000031", Today.AddDays(-20), Today.AddDays(-13))
        addLend(PT1, 1, 2, "EQ0000032", Today.AddDays(-5), Today.AddDays(2))
        ' Sets every BACK_DT three days after ISSUE_DT and puts the chart at status 01.
        exec("UPDATE LTI_LENDINFO SET BACK_DT = ISSUE_DT + 3 WHERE PATIENT_NO = '" & PT1 & "'")
        exec("UPDATE LTI_MNGITEMINFO SET MNGSTATUS_CD = '01' WHERE PATIENT_NO = '" & PT1 & "'")
        Dim frm As PRINELIN.PRINELIN010F010 = show(New PRINELIN.PRINELIN010F010)
        enter(frm, "msk058PRINELIN010F010", PT1)
        Dim list As DataGridView = ctl(Of DataGridView)(frm, "dgv386PRINELIN010F010")

        ' 明細情報（F060）で病歴番号と備考を更新
        clickCell(list, list.Columns("c01386PRINELIN010F010").Index, 0)
        Dim f060 As PRINELIN.PRINELIN010F060 = opening(Of PRINELIN.PRINELIN010F060)(frm)
        ctl(Of TextBox)(f060, "txt016PRINELIN010F060").Text = "D-1"
        ctl(Of TextBox)(f060, "txt052PRINELIN010F060").Text = "明細の備考"
        ctl(Of BT_Date)(f060, "dte032PRINELIN010F060").DateValue = Today     ' 保管中は初回受領日が必須
        ' Yes answers the update confirmation.
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            ctl(Of Button)(f060, "btn005PRINELIN000F010").PerformClick()
            Application.DoEvents()
        End Using
        Dim item As DataRow = query("SELECT * FROM LTI_MNGITEMINFO WHERE PATIENT_NO = '" & PT1 & "'")(0)
        Assert.Equal("D-1", item("BYOREKI_NO"))
        Assert.Equal("明細の備考", item("REMARKS"))

        ' 貸出履歴（F070）→ 貸出情報（F080）：返却日の変更
        clickCell(list, list.Columns("c01386PRINELIN010F010").Index, 0)
        f060 = opening(Of PRINELIN.PRINELIN010F060)(frm)
        ' The F060 button opens the lending history F070 with both lendings.
        Dim f070 As PRINELIN.PRINELIN010F070 = child(Of PRINELIN.PRINELIN010F070)(f060, "btn006PRINELIN000F010")
        Dim hist As DataGridView = ctl(Of DataGridView)(f070, "dgv004PRINELIN010F070")
        Assert.Equal(2, hist.Rows.Count)
        ' rowOf finds the row by serial number, so the test does not depend on the grid's sort
        ' order.
        clickCell(hist, 0, rowOf(hist, "LENDSERIAL_NO", "2"))
        Dim f080 As PRINELIN.PRINELIN010F080 = opening(Of PRINELIN.PRINELIN010F080)(f070)
        ' The new return date is yesterday, and the Yes confirmation saves it.
        ctl(Of BT_Date)(f080, "dte047PRINELIN010F080").DateValue = Today.AddDays(-1)
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            ctl(Of Button)(f080, "btn006PRINELIN000F010").PerformClick()
            Application.DoEvents()
        End Using
        Assert.Equal(Today.AddDays(-1), CDate(query("SELECT BACK_DT FROM LTI_LENDINFO WHERE PATIENT_NO = '" & PT1 & "' AND LENDSERIAL_NO = 2")(0)(0)))

        ' 返却取消：返却日が消え、貸出中に戻る
        clickCell(hist, 0, rowOf(hist, "LENDSERIAL_NO", "2"))
        f080 = opening(Of PRINELIN.PRINELIN010F080)(f070)
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            ctl(Of Button)(f080, "btn004PRINELIN000F010").PerformClick()
            Application.DoEvents()
        End Using
        Assert.True(IsDBNull(query("SELECT BACK_DT FROM LTI_LENDINFO WHERE PATIENT_NO = '" & PT1 & "' AND LENDSERIAL_NO = 2")(0)(0)))
        Assert.Equal("02", query("SELECT MNGSTATUS_CD FROM LTI_MNGITEMINFO WHERE PATIENT_NO = '" & PT1 & "'")(0)(0))

        ' 貸出情報の削除（古い貸出）
        clickCell(hist, 0, rowOf(hist, "LENDSERIAL_NO", "1"))
        f080 = opening(Of PRINELIN.PRINELIN010F080)(f070)
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            ctl(Of Button)(f080, "btn005PRINELIN000F010").PerformClick()
            Application.DoEvents()
        End Using
        Assert.Equal({"2"}, query("SELECT LENDSERIAL_NO FROM LTI_LENDINFO WHERE PATIENT_NO = '" & PT1 & "'").Select(Function(r) r(0).ToString).ToArray())
        ' F070 and F060 are closed before F060 is reopened below.
        f070.Close()
        f060.Close()
        Application.DoEvents()

        ' 明細情報（F060）で管理物を削除
        exec("DELETE FROM LTI_LENDINFO WHERE PATIENT_NO = '" & PT1 & "'")
        exec("UPDATE LTI_MNGITEMINFO SET MNGSTATUS_CD = '01' WHERE PATIENT_NO = '" & PT1 & "'")
        clickCell(list, list.Columns("c01386PRINELIN010F010").Index, 0)
        f060 = opening(Of PRINELIN.PRINELIN010F060)(frm)
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            ctl(Of Button)(f060, "btn004PRINELIN000F010").PerformClick()
            Application.DoEvents()
        End Using
        Assert.Empty(query("SELECT * FROM LTI_MNGITEMINFO WHERE PATIENT_NO = '" & PT1 & "'"))
    End Sub

    ''' <summary>貸出情報（F080）：開く時や返却取消の時に別の端末で貸出が消えていても、消えた貸出を管理物のキーとともに呼出し元へ返す</summary>
    <Fact>
    Public Sub Detail_F080VanishedLending_ReturnsItemAndLendSerialToCaller()
        ' Same setup as the previous test: one chart, two lendings with return dates, status 01.
        addItem(PT1, 1)
        addLend(PT1, 1, 1, "EQ0000071", Today.AddDays(-20), Today.AddDays(-13))
        addLend(PT1, 1, 2, "EQ0000072", Today.AddDays(-5), Today.AddDays(2))
        exec("UPDATE LTI_LENDINFO SET BACK_DT = ISSUE_DT + 3 WHERE PATIENT_NO = '" & PT1 & "'")
        exec("UPDATE LTI_MNGITEMINFO SET MNGSTATUS_CD = '01' WHERE PATIENT_NO = '" & PT1 & "'")
        Dim frm As PRINELIN.PRINELIN010F010 = show(New PRINELIN.PRINELIN010F010)
        enter(frm, "msk058PRINELIN010F010", PT1)
        Dim list As DataGridView = ctl(Of DataGridView)(frm, "dgv386PRINELIN010F010")
        clickCell(list, list.Columns("c01386PRINELIN010F010").Index, 0)
        Dim f060 As PRINELIN.PRINELIN010F060 = opening(Of PRINELIN.PRINELIN010F060)(frm)
        Dim f070 As PRINELIN.PRINELIN010F070 = child(Of PRINELIN.PRINELIN010F070)(f060, "btn006PRINELIN000F010")
        Dim hist As DataGridView = ctl(Of DataGridView)(f070, "dgv004PRINELIN010F070")

        ' 一覧に出した後、別の端末で貸出 2 が消えた：貸出情報は開かずに閉じる
        exec("DELETE FROM LTI_LENDINFO WHERE PATIENT_NO = '" & PT1 & "' AND LENDSERIAL_NO = 2")
        Using w As New MsgBoxWatcher()
            clickCell(hist, 0, rowOf(hist, "LENDSERIAL_NO", "2"))
            Application.DoEvents()
        End Using
        ' 貸出 1 を開いた後、別の端末で貸出がすべて消えた：返却取消はできずに閉じ、貸出履歴も閉じる
        clickCell(hist, 0, rowOf(hist, "LENDSERIAL_NO", "1"))
        Dim f080 As PRINELIN.PRINELIN010F080 = opening(Of PRINELIN.PRINELIN010F080)(f070)
        ' All lendings are deleted while F080 is open. Cancelling the return with Yes must then
        ' report the missing lending, and the failure text lists every message seen.
        exec("DELETE FROM LTI_LENDINFO WHERE PATIENT_NO = '" & PT1 & "'")
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            ctl(Of Button)(f080, "btn004PRINELIN000F010").PerformClick()
            Application.DoEvents()
            Assert.True(w.Saw("貸出情報が存在しない"), String.Join("|", w.Texts))
        End Using
        ' The failed cancel also closes the history screen F070.
        Assert.True(f070.IsDisposed)

        ' 明細情報が受け取った「貸出が消えた」（2）には、管理物と消えた貸出 2・1 が入っている
        Dim ret As ArrayList = CType(GetType(PRINELIN.PRINELIN010F060).GetField("retArData", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f060), ArrayList)
        Dim gone As PRINELIN.clsPRINELIN010 = ret.Cast(Of PRINELIN.clsPRINELIN010_FLG)().Single(Function(f) f.pExeFlg = "2").pArMngItem.Cast(Of PRINELIN.clsPRINELIN010)().Single()
        Assert.Equal(PT1 & " Q91 1", gone.PATIENT_NO & " " & gone.MNGITEM_CD & " " & gone.SERIAL_NO)
        ' The vanished serials are listed in the order they were found gone: 2 at open, then 1 at
        ' the cancel.
        Assert.Equal({"2", "1"}, gone.arLendSerialNo.Cast(Of Object)().Select(Function(n) n.ToString).ToArray())
    End Sub

    <Fact>
    Public Sub ItemList_F050_ListsChartsAndLendings_OpensDetail()
        ' Two charts, with one lending on the second.
        addItem(PT1, 1)
        addItem(PT1, 2)
        addLend(PT1, 2, 1, "EQ0000051", Today.AddDays(-1), Today.AddDays(6))
        ' メニューから開くと、まず患者選択（XSP170F010）
        Dim f050 As PRINELIN.PRINELIN010F050 = show(New PRINELIN.PRINELIN010F050)
        Dim pick As XSP.XSP170F010 = opening(Of XSP.XSP170F010)(f050)
        ctl(Of TextBox)(pick, "txt006XSP170F010").Text = PT1
        pick.F7KeyProc()
        Application.DoEvents()
        Dim items As DataGridView = ctl(Of DataGridView)(f050, "dgv013PRINELIN010F050")
        Assert.Equal(2, items.Rows.Count)
        ' The chart grid shows both charts, and the lending grid shows the single lending.
        Assert.Equal(1, ctl(Of DataGridView)(f050, "dgv017PRINELIN010F050").Rows.Count)
        ' Clicking the first chart opens F060, whose btn003 shows the patient number.
        clickCell(items, 0, 0)
        Dim f060 As PRINELIN.PRINELIN010F060 = opening(Of PRINELIN.PRINELIN010F060)(f050)
        Assert.NotNull(f060)
        Assert.Equal(PT1, ctl(Of Button)(f060, "btn003PRINELIN010F060").Text)
    End Sub

    ''' <summary>明細一覧（F050）：管理項目の見出しで並べ替えても、選んでいた管理物が現在の行のまま（分冊などはこの行に対して動く）</summary>
    <Fact>
    Public Sub ItemList_F050_SortKeepsTheSelectedRowCurrent()
        For i As Integer = 1 To 3
            addItem(PT1, i)
        Next
        Dim f050 As PRINELIN.PRINELIN010F050 = show(New PRINELIN.PRINELIN010F050)
        Dim pick As XSP.XSP170F010 = opening(Of XSP.XSP170F010)(f050)
        ctl(Of TextBox)(pick, "txt006XSP170F010").Text = PT1
        pick.F7KeyProc()
        Application.DoEvents()
        Dim items As DataGridView = ctl(Of DataGridView)(f050, "dgv013PRINELIN010F050")
        ' Makes the chart with serial 2 current before sorting.
        items.CurrentCell = items.Rows(rowOf(items, "SERIAL_NO", "2")).Cells(0)
        ' OnColumnHeaderMouseClick is protected, so it is invoked by reflection. Row index -1
        ' marks a header click on column c01013.
        GetType(DataGridView).GetMethod("OnColumnHeaderMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
            .Invoke(items, New Object() {New DataGridViewCellMouseEventArgs(items.Columns("c01013PRINELIN010F050").Index, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))})
        ' The serial-2 row is looked up again after the sort, and the current row must be that
        ' row.
        Assert.Equal(rowOf(items, "SERIAL_NO", "2"), items.CurrentRow.Index)
    End Sub

    <Fact>
    Public Sub Register_Bunsatu_F050PicksSourceAndF030AddsVolume()
        addItem(PT1, 1)
        ' The source chart gets DATE1 2001-01-01 and a first-receiving date.
        exec("UPDATE LTI_MNGITEMINFO SET DATE1 = '2001-01-01', FIRSTRECEIVING_DT = '2001-01-05' WHERE PATIENT_NO = '" & PT1 & "'")
        Dim frm As PRINELIN.PRINELIN010F010 = show(New PRINELIN.PRINELIN010F010)
        enter(frm, "msk058PRINELIN010F010", PT1)
        setCombo(frm, "cmb006PRINELIN010F010", ITEM)
        ' With rdo056 checked, the register button opens F050 to pick the source chart instead of
        ' registering directly.
        ctl(Of RadioButton)(frm, "rdo056PRINELIN010F010").Checked = True
        Dim f050 As PRINELIN.PRINELIN010F050 = child(Of PRINELIN.PRINELIN010F050)(frm, "btn060PRINELIN010F010")
        Dim items As DataGridView = ctl(Of DataGridView)(f050, "dgv013PRINELIN010F050")
        items.CurrentCell = items.Rows(0).Cells(0)
        ' btn012 on F050 opens F030 for the first row, which was made current first.
        Dim f030 As PRINELIN.PRINELIN010F030 = child(Of PRINELIN.PRINELIN010F030)(f050, "btn012PRINELIN010F050")
        ctl(Of BT_Date)(f030, "dte050PRINELIN010F030").DateValue = #2/1/2001#
        setCombo(f030, "cmb066PRINELIN010F030", "01")
        ctl(Of BT_Date)(f030, "dte064PRINELIN010F030").DateValue = Today
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            ' Yes confirms, and some message containing "登録" must appear.
            ctl(Of Button)(f030, "btn006PRINELIN000F010").PerformClick()
            Application.DoEvents()
            Assert.True(w.Saw("登録"), String.Join("|", w.Texts))
        End Using
        Dim rows As DataRow() = query("SELECT * FROM LTI_MNGITEMINFO WHERE PATIENT_NO = '" & PT1 & "' ORDER BY SERIAL_NO")
        ' Ordered by serial: the source (serial 1) keeps a null VOLUMEKEY, and the new volume
        ' (serial 2) has DATE1 2001-02-01 and VOLUMEKEY 1.
        Assert.Equal(2, rows.Length)
        Assert.Equal(#2/1/2001#, CDate(rows(1)("DATE1")))
        Assert.True(IsDBNull(rows(0)("VOLUMEKEY")))
        Assert.Equal(1, CInt(rows(1)("VOLUMEKEY")))
        ' 分冊登録で分冊元選択も閉じ、登録した分冊が登録一覧に「分」で載る
        Assert.True(f050.IsDisposed)
        Assert.Equal({"分"}, listRows(frm, "dgv063PRINELIN010F010").Select(Function(r) r("PROCDIV").ToString).ToArray())
    End Sub

    <Fact>
    Public Sub Register_F140BulkCreatesChartFromAdmission()
        ' The Q91 definition supplies defaults, and the admission has HSP_DT 2024-01-10 and
        ' OUT_HSP_DT 2024-01-20.
        exec("INSERT INTO LTM_MNGITEM_DEFINITION (MNGITEM_CD, UNIT_CD, DATATYPE_CD, DIV1_CD, MNGSTATUS_CD, KEEPLCT_CD, DATE1_FLG, DATE1) VALUES ('Q91', '1', '0', '01', '01', 'Q01', '1', '02')")
        exec("INSERT INTO MTI_HSP (PATIENT_NO, HSP_HISTORY_NO, HSP_DT, OUT_HSP_DT) VALUES ('" & PT1 & "', 1, '2024-01-10', '2024-01-20')")
        Dim frm As PRINELIN.PRINELIN010F010 = show(New PRINELIN.PRINELIN010F010)
        enter(frm, "msk058PRINELIN010F010", PT1)
        setCombo(frm, "cmb006PRINELIN010F010", ITEM)
        ' With rdo055 checked, the register button opens F140, which lists the one admission.
        ctl(Of RadioButton)(frm, "rdo055PRINELIN010F010").Checked = True
        Dim f140 As PRINELIN.PRINELIN010F140 = child(Of PRINELIN.PRINELIN010F140)(frm, "btn060PRINELIN010F010")
        Assert.Equal(1, ctl(Of DataGridView)(f140, "dgv002PRINELIN010F140").Rows.Count)
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            ' Bulk creation with Yes shows no other message.
            ctl(Of Button)(f140, "btn002PRINELIN010F140").PerformClick()
            Application.DoEvents()
            Assert.Empty(w.Texts)
        End Using
        Dim r As DataRow = query("SELECT * FROM LTI_MNGITEMINFO WHERE PATIENT_NO = '" & PT1 & "'").Single()
        ' The new chart's DATE1 equals HSP_DT, not OUT_HSP_DT. DIV1_CD and KEEPLCT_CD equal the
        ' definition row's values.
        Assert.Equal(#1/10/2024#, CDate(r("DATE1")))
        Assert.Equal("01", r("DIV1_CD"))
        Assert.Equal("Q01", r("KEEPLCT_CD"))
    End Sub

    <Fact>
    Public Sub Register_F110KeepsChosenInputs()
        Dim frm As PRINELIN.PRINELIN010F010 = show(New PRINELIN.PRINELIN010F010)
        setCombo(frm, "cmb006PRINELIN010F010", ITEM)
        ' btn353 opens F110, which lists n item rows for the chosen item.
        Dim f110 As PRINELIN.PRINELIN010F110 = child(Of PRINELIN.PRINELIN010F110)(frm, "btn353PRINELIN010F010")
        Dim n As Integer = ctl(Of DataGridView)(f110, "dgv010PRINELIN010F110").Rows.Count
        Assert.True(n > 0)
        ' btn008, then F7 with Yes, saves the choices.
        ctl(Of Button)(f110, "btn008PRINELIN010F110").PerformClick()
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            f110.F7KeyProc()
            Application.DoEvents()
        End Using
        ' One saved row for each listed item, for user ADMIN, screen PRINELIN010F010 and item Q91,
        ' all with SAVE_FLG "-1".
        Dim kept As DataRow() = query("SELECT * FROM LTI_MNGITEM_RETVALUE WHERE USER_CD = 'ADMIN' AND SCREEN_CD = 'PRINELIN010F010' AND MNGITEM_CD = 'Q91'")
        Assert.Equal(n, kept.Length)
        Assert.All(kept, Sub(r) Assert.Equal("-1", r("SAVE_FLG").ToString))

        ' 登録後も保持項目の入力が残る
        enter(frm, "msk058PRINELIN010F010", PT1)
        setCombo(frm, "cmb009PRINELIN010F010", "01")
        ctl(Of TextBox)(frm, "txt017PRINELIN010F010").Text = "A-100"
        ctl(Of Button)(frm, "btn060PRINELIN010F010").PerformClick()
        ' Registration creates one chart, and txt017 still holds "A-100" afterwards.
        Assert.Single(query("SELECT * FROM LTI_MNGITEMINFO WHERE PATIENT_NO = '" & PT1 & "'"))
        Assert.Equal("A-100", ctl(Of TextBox)(frm, "txt017PRINELIN010F010").Text)
    End Sub

End Class

Imports System.IO

''' <summary>
''' 009_PRINELIN：返却督促（PRINELIN020F010）（行と補助は PrinelinTests.vb）。
''' </summary>
Partial Public Class PrinelinTests

    <Fact>
    Public Sub Remind_SelectsOverdueUnreturnedLendings_RecordsDateAndPrintsList()
        ' 2001/03/01～02 の貸出：1 は予定日超過、2 は予定日前、3 は返却済み
        For i As Integer = 1 To 3
            addItem(PT2, i)
        Next
        addLend(PT2, 1, 1, "EQ0000001", #3/1/2001#, #3/8/2001#)
        addLend(PT2, 2, 1, "EQ0000002", #3/2/2001#, Today.AddDays(5))
        addLend(PT2, 3, 1, "EQ0000003", #3/1/2001#, #3/8/2001#)
        exec("UPDATE LTI_LENDINFO SET BACK_DT = '2001-03-05' WHERE PATIENT_NO = '" & PT2 & "' AND SERIAL_NO = 3")

        Dim frm As PRINELIN.PRINELIN020F010 = show(New PRINELIN.PRINELIN020F010)
        ctl(Of CheckBox)(frm, "chk005PRINELIN020F010").Checked = True
        ctl(Of NumericUpDown)(frm, "nud006PRINELIN020F010").Value = 1
        ctl(Of CheckBox)(frm, "chk007PRINELIN020F010").Checked = True
        ctl(Of BT_Date)(frm, "dte008PRINELIN020F010").DateValue = #3/1/2001#
        ctl(Of BT_Date)(frm, "dte010PRINELIN020F010").DateValue = #3/2/2001#
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            ctl(Of Button)(frm, "btn011PRINELIN020F010").PerformClick()
            Application.DoEvents()
            Dim found As DataRow() = listRows(frm, "dgv035PRINELIN020F010")
            Assert.Equal({PT2 & " 1"}, found.Select(Function(r) r("PATIENT_NO").ToString & " " & r("SERIAL_NO").ToString).ToArray())

            ctl(Of BT_Date)(frm, "dte037PRINELIN020F010").DateValue = Today
            ctl(Of Button)(frm, "btn038PRINELIN020F010").PerformClick()
            Application.DoEvents()
            Assert.True(w.Saw("返却督促"), String.Join("|", w.Texts))
        End Using
        Dim lend As DataRow() = query("SELECT SERIAL_NO, URGEDBACK_DT FROM LTI_LENDINFO WHERE PATIENT_NO = '" & PT2 & "' ORDER BY SERIAL_NO")
        Assert.Equal(Today, CDate(lend(0)("URGEDBACK_DT")))
        Assert.True(IsDBNull(lend(1)("URGEDBACK_DT")) AndAlso IsDBNull(lend(2)("URGEDBACK_DT")), "督促対象外")

        ' 督促後の一覧を印刷（レポート）と Excel に出す
        Assert.True(ctl(Of Button)(frm, "btn046PRINELIN020F010").Enabled)
        Dim before As HashSet(Of String) = printFiles()
        Using w As New MsgBoxWatcher()
            ctl(Of RadioButton)(frm, "rdo042PRINELIN020F010").Checked = True
            ctl(Of Button)(frm, "btn046PRINELIN020F010").PerformClick()
            ctl(Of RadioButton)(frm, "rdo043PRINELIN020F010").Checked = True
            ctl(Of Button)(frm, "btn046PRINELIN020F010").PerformClick()
            Application.DoEvents()
            Assert.All(w.Texts, Sub(t) Assert.StartsWith("印刷処理が終了", t))
        End Using
        Assert.Contains("PRINELIN020R010 PRINT", newRequests(before))
        Assert.Contains(printFiles().Except(before), Function(f) f.EndsWith(".xlsx"))
    End Sub

End Class

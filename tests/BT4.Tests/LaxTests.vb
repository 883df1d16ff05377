''' <summary>
''' 001_LAX：補助（LAX010F010）と貸出履歴削除（LAX020F010）。
''' 画面はメニューと同じく setParam（8引数）→ Show で開き、削除画面は補助画面のボタンから開く。
''' 削除は LTI_LENDINFO 全体が対象なので、テストの行（患者番号 TLAX…）は他の行に掛からない条件
''' （返却済 99 回分を超える品目、1990 年より前の返却日）で削除させる。
''' 画面とメッセージボックスはプロセスで共有なので、画面を開く他のテストと同じコレクションで順に走らせる。
''' </summary>
<Collection("XSY")>
Public Class LaxTests
    Implements IDisposable

    ''' <summary>
    ''' Function code under which LAX010F010 records its start in XTI_STARTSTATUS; startStatusCount
    ''' filters by it.
    ''' </summary>
    Private Const FNC_LAX010 As String = "LAX010F010"
    ''' <summary>
    ''' Every screen a test opens is added here so that Dispose can close whatever is still open.
    ''' </summary>
    Private ReadOnly opened As New List(Of Form)

    Shared Sub New()
        clsSysMst.ctlConfigData = New clsConfig().getConfig
    End Sub

    ''' <summary>
    ''' Removes TLAX rows before each test in case an earlier run stopped before Dispose.
    ''' </summary>
    Public Sub New()
        clsSysMst.setLoginUser("ADMIN", "管理者", New String("1"c, 20), Now, Now)
        exec("DELETE FROM LTI_LENDINFO WHERE PATIENT_NO LIKE 'TLAX%'")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Walks backwards: a child is added after its parent, so children close before the screens
        ' that own them.
        For i As Integer = opened.Count - 1 To 0 Step -1
            If Not opened(i).IsDisposed Then opened(i).Close()
        Next
        ' Lets the close handling run before the test rows are deleted.
        Application.DoEvents()
        exec("DELETE FROM LTI_LENDINFO WHERE PATIENT_NO LIKE 'TLAX%'")
    End Sub

#Region "補助・データの準備"
    ''' <summary>貸出1件（backDt が Nothing なら貸出中）</summary>
    Private Shared Sub insLend(ByVal db As clsDB, ByVal patientNo As String, ByVal serialNo As Integer, ByVal lendSerialNo As Integer, ByVal backDt As Date?)
        ' Every test row uses item code 'T1'; lendSerials and the locking query both filter on it.
        db.setSQL("INSERT INTO LTI_LENDINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO, ISSUE_DT, BACK_DT) VALUES (@PATIENT_NO, 'T1', @SERIAL_NO, @LENDSERIAL_NO, @ISSUE_DT, @BACK_DT)")
        db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
        db.setParam("@SERIAL_NO", clsDB.Enum_dbType.INTEGER)
        db.setParam("@LENDSERIAL_NO", clsDB.Enum_dbType.INTEGER)
        db.setParam("@ISSUE_DT", clsDB.Enum_dbType.DATE)
        db.setParam("@BACK_DT", clsDB.Enum_dbType.DATE)
        db.setVal("@PATIENT_NO", patientNo)
        db.setVal("@SERIAL_NO", serialNo, False)
        db.setVal("@LENDSERIAL_NO", lendSerialNo, False)
        ' The issue day is a fixed base day plus lendSerialNo days, so rows differ by serial:
        ' serial 3 is issued three days after the base.
        db.setVal("@ISSUE_DT", New Date(1970, 1, 1).AddDays(lendSerialNo))
        ' A missing backDt leaves BACK_DT without a value (setVal with only the name), which the
        ' tests treat as still on loan.
        If backDt.HasValue Then
            db.setVal("@BACK_DT", backDt.Value)
        Else
            db.setVal("@BACK_DT")
        End If
        db.execNonQuery()
    End Sub

    Public Class datLend
        Public LENDSERIAL_NO As Integer = 0
    End Class

    ''' <summary>残っている貸出一連No.（昇順）</summary>
    Private Shared Function lendSerials(ByVal patientNo As String, ByVal serialNo As Integer) As Integer()
        Dim lst As New ArrayList
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            ' ORDER BY returns serials in ascending order, matching the arrays the tests compare
            ' against.
            db.setSQL("SELECT LENDSERIAL_NO FROM LTI_LENDINFO WHERE PATIENT_NO = @PATIENT_NO AND MNGITEM_CD = 'T1' AND SERIAL_NO = @SERIAL_NO ORDER BY LENDSERIAL_NO")
            db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
            db.setParam("@SERIAL_NO", clsDB.Enum_dbType.INTEGER)
            db.setVal("@PATIENT_NO", patientNo)
            db.setVal("@SERIAL_NO", serialNo, False)
            db.execQuery(GetType(datLend), lst)
        End Using
        Return lst.Cast(Of datLend).Select(Function(r) r.LENDSERIAL_NO).ToArray()
    End Function

    Public Class datCnt
        Public CNT As Integer = 0
    End Class

    ''' <summary>この端末の補助画面の起動状況の行数</summary>
    Private Shared Function startStatusCount() As Integer
        Dim lst As New ArrayList
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            ' Counts rows for this host and LAX010F010: 1 while the screen is open, 0 after it
            ' closes.
            db.setSQL("SELECT COUNT(*) AS CNT FROM XTI_STARTSTATUS WHERE HOST_NM = @HOST_NM AND FNC_CD = @FNC_CD")
            db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)
            db.setParam("@FNC_CD", clsDB.Enum_dbType.STRING)
            db.setVal("@HOST_NM", clsConst.CST_HOST_NM)
            db.setVal("@FNC_CD", FNC_LAX010)
            db.execQuery(GetType(datCnt), lst)
        End Using
        ' COUNT(*) returns exactly one row even when nothing matches, so lst(0) is always present.
        Return CType(lst(0), datCnt).CNT
    End Function
#End Region

#Region "補助・画面"
    ''' <summary>メニューと同じ手順（setParam 8引数 → Show）で補助画面を開く。</summary>
    Private Function showLax010() As LAX.LAX010F010
        Dim frm As New LAX.LAX010F010
        opened.Add(frm)
        ' Uses the same eight arguments as the menu. The close callback does nothing because no
        ' test here checks it.
        frm.setParam(Nothing, New Action(Of Integer, Integer)(Sub(r, c)
                                                                  End Sub), 0, 0, "貸出履歴", "補助", 1, "貸出履歴")
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>補助画面の「貸出履歴削除」ボタンで削除画面を開く。</summary>
    Private Function showLax020(ByVal parent As LAX.LAX010F010) As LAX.LAX020F010
        ctl(Of Button)(parent, "btn001LAX010F010").PerformClick()
        Application.DoEvents()
        ' The child is matched by Owner, so a deletion screen belonging to another helper screen
        ' is not picked. Single() asserts exactly one match.
        Dim child As LAX.LAX020F010 = Application.OpenForms.OfType(Of LAX.LAX020F010)().Single(Function(f) f.Owner Is parent)
        opened.Add(child)
        Return child
    End Function

    ''' <summary>返却日指定の条件を入力する。</summary>
    Private Shared Sub setDateMode(ByVal frm As LAX.LAX020F010, ByVal backDt As Date, ByVal keepCnt As String)
        ' Selects return-date mode, then fills in the cutoff day and the count kept per item.
        ctl(Of RadioButton)(frm, "rdo007LAX010F010").Checked = True
        ctl(Of BT_Date)(frm, "dte008LAX020F010").DateValue = backDt
        ctl(Of NumericUpDown)(frm, "nud011LAX020F010").Text = keepCnt
    End Sub

    ''' <summary>実行ボタンを押し、確認に answer で答える。表示されたメッセージを返す。</summary>
    Private Shared Function execute(ByVal frm As LAX.LAX020F010, ByVal answer As DialogResult) As List(Of String)
        Using w As New MsgBoxWatcher(answer)
            ctl(Of Button)(frm, "btn001LAX020F010").PerformClick()
            Application.DoEvents()
            ' Texts is read inside Using, before the watcher is disposed.
            Return w.Texts
        End Using
    End Function

    ''' <summary>入力エラー一覧（XCM020F010）の「項目：エラー内容」を返し、一覧を閉じる。</summary>
    Private Shared Function takeErrList() As String()
        ' Matches the error list by Name or by type name.
        Dim errFrm As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Name = "XCM020F010" OrElse f.GetType().Name = "XCM020F010")
        ' Cell 1 is the item and cell 2 the error, joined with a full-width colon.
        Dim items As String() = ctl(Of DataGridView)(errFrm, "dgv002XCM020F010").Rows.Cast(Of DataGridViewRow) _
            .Select(Function(r) CStr(r.Cells(1).Value) & "：" & CStr(r.Cells(2).Value)).ToArray()
        ' Closing the list lets the next takeErrList call find a single error list again.
        errFrm.Close()
        Application.DoEvents()
        Return items
    End Function
#End Region

    <Fact>
    Public Sub Lax010_StartsOnce_AndItsButtonOpensTheLoanHistoryDeletion()
        Dim first As LAX.LAX010F010 = showLax010()
        Assert.True(first.Visible)
        Assert.Equal(1, startStatusCount())

        ' 同じ端末での二重起動は E0003 で断られ、先の画面の起動状況は残る
        Dim second As LAX.LAX010F010 = Nothing
        Using w As New MsgBoxWatcher()
            ' The second screen is opened the same way. It is expected to show the refusal and
            ' never become visible.
            second = showLax010()
            Assert.True(w.Saw("この端末で既に起動しているため、起動できません。"))
        End Using
        Assert.False(second.Visible)
        ' Still 1: the refused start leaves the first screen's status row in place.
        Assert.Equal(1, startStatusCount())

        Dim child As LAX.LAX020F010 = showLax020(first)
        Assert.True(child.Visible)
        ' The helper screen is disabled while its child is open and enabled again once the child
        ' closes.
        Assert.False(first.Enabled)
        child.Close()
        Application.DoEvents()
        Assert.True(first.Enabled)

        first.Close()
        Application.DoEvents()
        ' Closing the helper screen removes its status row.
        Assert.Equal(0, startStatusCount())
    End Sub

    <Fact>
    Public Sub Lax020_KeepCountMode_DeletesReturnedLoansBeyondTheNewestN()
        ' 品目の返却済 101 件と貸出中 1 件。99 回分を残すと、返却済の古い 2 件だけが消える
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            ' Return days increase with i, so serial 1 is the oldest return; serial 102 stays on
            ' loan.
            For i As Integer = 1 To 101
                insLend(db, "TLAX01", 1, i, New Date(2000, 1, 1).AddDays(i))
            Next
            insLend(db, "TLAX01", 1, 102, Nothing)
        End Using
        Dim frm As LAX.LAX020F010 = showLax020(showLax010())
        ' Keep count 99: 101 returned rows minus 99 kept leaves 2 to delete, serials 1 and 2.
        ctl(Of NumericUpDown)(frm, "nud005LAX020F010").Text = "99"

        Dim texts As List(Of String) = execute(frm, DialogResult.Yes)

        Assert.Contains("画面の条件で貸出履歴を削除します。よろしいですか？", texts)
        Assert.Contains(texts, Function(t) t.Contains("貸出履歴削除処理が終了しました。") AndAlso t.Contains("処理件数：2件（内：エラー0件）"))
        ' Range(3, 100) covers serials 3 to 102, including the on-loan row.
        Assert.Equal(Enumerable.Range(3, 100).ToArray(), lendSerials("TLAX01", 1))
    End Sub

    <Fact>
    Public Sub Lax020_ReturnDateMode_DeletesLoansReturnedBeforeTheDayBeyondTheKeptCountPerItem()
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            insLend(db, "TLAX02", 1, 1, New Date(1985, 1, 1))
            insLend(db, "TLAX02", 1, 2, New Date(1986, 1, 1))
            insLend(db, "TLAX02", 1, 3, New Date(1989, 12, 31, 23, 0, 0))
            ' The cutoff is compared by day. Serial 3, returned late on the day before, is
            ' deleted; serial 4, returned on the cutoff day in the morning, stays.
            insLend(db, "TLAX02", 1, 4, New Date(1990, 1, 1, 10, 0, 0))   ' 指定日当日は残る
            insLend(db, "TLAX02", 1, 5, New Date(2000, 1, 1))
            insLend(db, "TLAX02", 1, 6, Nothing)                         ' 貸出中
            insLend(db, "TLAX02", 2, 1, New Date(1980, 1, 1))            ' 別の品目：古くても 2 回分は残る
            insLend(db, "TLAX02", 2, 2, New Date(1981, 1, 1))
        End Using
        Dim frm As LAX.LAX020F010 = showLax020(showLax010())
        ' Keep 2 per item. Item 1 loses serials 1 to 3, all returned before the cutoff. Item 2 has
        ' only 2 rows, so both stay. That makes 3 deletions in all.
        setDateMode(frm, New Date(1990, 1, 1), "2")

        Dim texts As List(Of String) = execute(frm, DialogResult.Yes)

        Assert.Contains(texts, Function(t) t.Contains("処理件数：3件（内：エラー0件）"))
        Assert.Equal(New Integer() {4, 5, 6}, lendSerials("TLAX02", 1))
        Assert.Equal(New Integer() {1, 2}, lendSerials("TLAX02", 2))
    End Sub

    <Fact>
    Public Sub Lax020_RowLockedByAnotherConnection_IsSkippedAndCountedAsError()
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            insLend(db, "TLAX03", 1, 1, New Date(1980, 1, 1))
            insLend(db, "TLAX03", 1, 2, New Date(1981, 1, 1))
            insLend(db, "TLAX03", 1, 3, New Date(1982, 1, 1))
        End Using
        Dim frm As LAX.LAX020F010 = showLax020(showLax010())
        setDateMode(frm, New Date(1990, 1, 1), "0")

        Dim texts As List(Of String)
        Using holder As New clsDB(clsSysMst.ctlConfigData, False)
            ' The holder's transaction takes an update row lock on serial 2 and keeps it while the
            ' deletion runs on another connection.
            holder.ctlTran(clsDB.Enum_TranCtl.tranStart)
            holder.setSQL("SELECT LENDSERIAL_NO FROM LTI_LENDINFO WITH(UPDLOCK,ROWLOCK) WHERE PATIENT_NO = 'TLAX03' AND MNGITEM_CD = 'T1' AND SERIAL_NO = 1 AND LENDSERIAL_NO = 2")
            ' One returned row confirms that the lock is held before execute starts.
            Assert.Equal(1, holder.execQuery(GetType(datLend), New ArrayList))

            texts = execute(frm, DialogResult.Yes)

            ' Rollback comes after execute so that the lock covers the whole run; the rollback
            ' then releases it.
            holder.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
        End Using

        ' With keep 0 all three rows are targets. The locked one counts as an error and is the
        ' only row left.
        Assert.Contains(texts, Function(t) t.Contains("処理件数：3件（内：エラー1件）"))
        Assert.Equal(New Integer() {2}, lendSerials("TLAX03", 1))
    End Sub

    <Fact>
    Public Sub Lax020_BlankInputIsListedAsE0001_NoAtTheConfirmationDeletesNothing_AndNoTargetGivesE0004()
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            insLend(db, "TLAX04", 1, 1, New Date(1980, 1, 1))
        End Using
        ' Expected texts are built from the message master, so the test does not depend on E0001's
        ' wording.
        Dim e0001 As String = clsSysMst.getMsgEx("E0001")
        Dim frm As LAX.LAX020F010 = showLax020(showLax010())

        ' 空欄：確認を出さずに入力エラー一覧
        Assert.Empty(execute(frm, DialogResult.Yes))
        ' With the default mode left blank, the check fails before any confirmation. No message
        ' box appears, and the error list names the single count field.
        Assert.Equal(New String() {"回数入力（貸出中＋返却済）：" & e0001}, takeErrList())

        ' Date mode with no day and an empty count lists both fields, the day first.
        setDateMode(frm, Nothing, "")
        Assert.Empty(execute(frm, DialogResult.Yes))
        Assert.Equal(New String() {"返却日入力（返却日指定）：" & e0001, "回数入力（返却日指定）：" & e0001}, takeErrList())

        ' 確認に「いいえ」：削除しない
        setDateMode(frm, New Date(1990, 1, 1), "0")
        ' Answering No at the confirmation must stop before any deletion, completion or no-target
        ' message.
        Dim texts As List(Of String) = execute(frm, DialogResult.No)
        Assert.Contains("画面の条件で貸出履歴を削除します。よろしいですか？", texts)
        Assert.DoesNotContain(texts, Function(t) t.Contains("処理件数") OrElse t.Contains("処理対象データがありません。"))
        Assert.Equal(New Integer() {1}, lendSerials("TLAX04", 1))

        ' 対象なし：E0004
        setDateMode(frm, New Date(1900, 1, 1), "0")
        ' A cutoff far before the only row's return leaves nothing to delete, so E0004 appears and
        ' the row stays.
        texts = execute(frm, DialogResult.Yes)
        Assert.Contains("処理対象データがありません。", texts)
        Assert.Equal(New Integer() {1}, lendSerials("TLAX04", 1))
    End Sub

End Class

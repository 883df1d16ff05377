Imports XSP

''' <summary>
''' 008_I01：日立履歴参照（I01010F010）。呼出し元（frmBase）の nextForm で、患者・管理物・シリアル番号・
''' 患者基本情報を渡して開き、一覧（KARTE_HST_ALL）・見出しのクリック・患者の選び直し（XSP070F010 からの
''' rcvData）・閉じたときに呼出し元へ返る結果を確かめる。
''' テストの行（患者 TI01…）は前後で消す。
''' </summary>
<Collection("XSY")>
Public Class I01Tests
    Implements IDisposable

    Shared Sub New()
        clsSysMst.ctlConfigData = New clsConfig().getConfig
    End Sub

    ''' <summary>
    ''' Caller for every viewer a test opens; a new one is created and shown per test.
    ''' </summary>
    Private ReadOnly owner As RcvOwner

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this constructor and Dispose bracket every
    ''' test. cleanup runs first so that rows left by an interrupted run do not clash with the
    ''' inserts below.
    ''' </summary>
    Public Sub New()
        cleanup()
        ' A logged-in user is set before any screen opens.
        clsSysMst.setLoginUser("ADMIN", "管理者", New String("1"c, 20), Now, Now)
        exec("INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_NM, GENDER_CD) VALUES ('TI01000001', N'ＴＩ０１一郎', '1')")
        exec("INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_NM, GENDER_CD) VALUES ('TI01000002', N'ＴＩ０１次郎', '1')")
        exec("INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_NM, GENDER_CD) VALUES ('TI01000003', N'ＴＩ０１三郎', '2')")
        exec("INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_NM, GENDER_CD) VALUES ('TI01000004', N'ＴＩ０１四郎', '1')")
        '管理物 000：1 と 2 は区分1 が同じ組（90～95）で文字1・病歴番号も同じ。4 は病歴番号、5 は文字1 が違う。
        '6・7 は組の無い区分1。管理物 T01 の 1・2 は組の区分1 でも 000 ではない。
        '患者 2 の 000 の 1・2 は病歴番号 B9 の組。患者 3 は管理物だけで履歴が無く、患者 4 は管理物も無い。
        mngItem("TI01000001", "000", 1, "90", "A", "B1")
        mngItem("TI01000001", "000", 2, "95", "A", "B1")
        mngItem("TI01000001", "000", 4, "91", "A", "B2")
        mngItem("TI01000001", "000", 5, "92", "X", "B1")
        mngItem("TI01000001", "000", 6, "10", "A", "B1")
        mngItem("TI01000001", "000", 7, "10", "A", "B1")
        mngItem("TI01000001", "T01", 1, "90", "A", "B1")
        mngItem("TI01000001", "T01", 2, "90", "A", "B1")
        mngItem("TI01000002", "000", 1, "90", "A", "B9")
        mngItem("TI01000002", "000", 2, "91", "A", "B9")
        mngItem("TI01000003", "000", 1, "90", "A", "B1")
        ' Serials 4 to 7 each get one history row numbered 1. Serial 1's list shows only serials 1
        ' and 2, so these rows prove that 4 and 5 are kept out of its group.
        For Each serial As Integer In New Integer() {4, 5, 6, 7}
            hst("TI01000001", "000", serial, "1", "0", "20000101")
        Next
        hst("TI01000001", "000", 1, "9", "0", "20020101")
        hst("TI01000001", "000", 1, "10", "0", "20030101")
        hst("TI01000001", "000", 2, "1", "0", "20010101")
        ' This row has delete flag 1, so serial 2 shows only history number 1 ("2/1").
        hst("TI01000001", "000", 2, "2", "1", "20010201")       '削除区分 1
        hst("TI01000001", "T01", 1, "1", "0", "20000101")
        hst("TI01000001", "T01", 2, "1", "0", "20000101")
        ' Patient 2's three rows are what the reselect test expects after switching: "1/2", "1/1",
        ' "2/1".
        hst("TI01000002", "000", 1, "1", "0", "19990101")
        hst("TI01000002", "000", 1, "2", "0", "19990201")
        hst("TI01000002", "000", 2, "1", "0", "19990301")
        ' The owner is shown before each test so that open() can hand the viewer to it through
        ' nextForm.
        owner = New RcvOwner
        owner.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList takes a snapshot, because disposing a form removes it from Application.OpenForms
        ' during the loop. Only forms from the I01 and XSP namespaces are disposed here, and then
        ' the owner.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Namespace = "I01" OrElse f.GetType().Namespace = "XSP" Then
                f.Dispose()
            End If
        Next
        owner.Dispose()
        cleanup()
    End Sub

#Region "補助"
    ''' <summary>子画面から受け取った結果を記録する呼出し元</summary>
    Private Class RcvOwner
        Inherits frmBase
        Public ReadOnly Received As New List(Of KeyValuePair(Of frmBase.Enum_FormReturn, DictionaryEntry))
        Public Overrides Sub rcvData(ByVal ret As frmBase.Enum_FormReturn, ByVal de As DictionaryEntry)
            Received.Add(New KeyValuePair(Of frmBase.Enum_FormReturn, DictionaryEntry)(ret, de))
        End Sub
    End Class

    ''' <summary>
    ''' Removes test rows from all three tables by the TI01 patient prefix, so the same call serves
    ''' before and after a test.
    ''' </summary>
    Private Shared Sub cleanup()
        exec("DELETE FROM KARTE_HST_ALL WHERE PATIENT_NO LIKE 'TI01%'")
        exec("DELETE FROM LTI_MNGITEMINFO WHERE PATIENT_NO LIKE 'TI01%'")
        exec("DELETE FROM XTI_BASICINFO WHERE PATIENT_NO LIKE 'TI01%'")
    End Sub

    Private Shared Sub mngItem(ByVal patientNo As String, ByVal mngItemCd As String, ByVal serialNo As Integer, ByVal div1 As String, ByVal text1 As String, ByVal byoreki As String)
        ' Values are formatted into the statement: the serial number goes in unquoted as a number,
        ' and the rest go in as quoted strings.
        exec(String.Format("INSERT INTO LTI_MNGITEMINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, DIV1_CD, MNGITEMTEXT1, BYOREKI_NO) VALUES ('{0}', '{1}', {2}, '{3}', '{4}', '{5}')",
                             patientNo, mngItemCd, serialNo, div1, text1, byoreki))
    End Sub

    Private Shared Sub hst(ByVal patientNo As String, ByVal mngItemCd As String, ByVal serialNo As Integer, ByVal hstNo As String, ByVal delKbn As String, ByVal createDt As String)
        ' patientNo fills both PATIENT_NO and 患者番号, because {0} appears twice.
        exec(String.Format("INSERT INTO KARTE_HST_ALL (PATIENT_NO, MNGITEM_CD, SERIAL_NO, 患者番号, 履歴通番, 削除区分, 作成日) VALUES ('{0}', '{1}', {2}, '{0}', '{3}', '{4}', '{5}')",
                             patientNo, mngItemCd, serialNo, hstNo, delKbn, createDt))
    End Sub

    ''' <summary>呼出し元から日立履歴参照を開く（表示を取り止めたら Nothing）</summary>
    Private Function open(ByVal patientNo As String, ByVal mngItemCd As String, ByVal serialNo As Integer) As I01.I01010F010
        ' The patient record is read first and passed to the constructor together with the
        ' patient, item and serial.
        Dim rec As datXTI_BASICINFO_OneRec
        Using cli As New clsXTI_BASICINFO
            rec = cli.getPatientOneRec(patientNo)
        End Using
        Dim frm As New I01.I01010F010(patientNo, mngItemCd, serialNo, rec)
        ' When nextForm declines to show the screen, the helper returns Nothing;
        ' MissingItem_ShowsE0003_AndIsNotShown checks this.
        If Not owner.nextForm(frm) Then
            Return Nothing
        End If
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>一覧の行の（シリアル番号, 履歴通番）</summary>
    Private Shared Function rows(ByVal frm As Form) As String()
        ' Each row is read through its DataBoundItem, so the result follows the grid's current
        ' order, including after a header sort. Each entry has the form "serial/history number",
        ' e.g. "1/10".
        Return ctl(Of DataGridView)(frm, "dgv004I01010F010").Rows.Cast(Of DataGridViewRow)() _
            .Select(Function(r) CType(r.DataBoundItem, DataRowView)("SERIAL_NO").ToString & "/" & CType(r.DataBoundItem, DataRowView)("履歴通番").ToString).ToArray()
    End Function
#End Region

    <Fact>
    Public Sub History_ShowsItemsGroupNewestFirst_ClickedColumnSorts_F12ReturnsToOwner()
        ' Serials 1 and 2 share a division 1 group (90 and 95), text A and record number B1, so
        ' both are listed. "1/10" comes before "1/9", which a string sort would reverse, so
        ' history numbers are compared as numbers.
        Dim frm As I01.I01010F010 = open("TI01000001", "000", 1)

        Assert.Equal("TI01000001", ctl(Of Button)(frm, "btn001I01010F010").Text)
        Assert.Equal("ＴＩ０１一郎", ctl(Of Label)(frm, "lbl002I01010F010").Text)
        '画面は設計の書体の大きさで開き、氏名の欄は文字の高さを保つ（低いと Mono は文字を描かない）
        Assert.True(ctl(Of Label)(frm, "lbl002I01010F010").Height >= ctl(Of Label)(frm, "lbl002I01010F010").Font.Height)
        '000 の組（シリアル 1・2）、履歴通番は数値の降順、削除区分 1 は出ない
        Assert.Equal(New String() {"1/10", "1/9", "2/1"}, rows(frm))

        '作成日の見出し：作成日の昇順
        Dim dgv As DataGridView = ctl(Of DataGridView)(frm, "dgv004I01010F010")
        Dim idx As Integer = dgv.Columns("c22004I01010F010").Index
        ' OnColumnHeaderMouseClick is Protected. Calling it with row index -1 and a left-button
        ' click takes the same path as clicking the creation-date header.
        GetType(DataGridView).GetMethod("OnColumnHeaderMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
            .Invoke(dgv, New Object() {New DataGridViewCellMouseEventArgs(idx, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))})
        ' Ascending by creation date: serial 2's row was created first, then history 9, then
        ' history 10.
        Assert.Equal(New String() {"2/1", "1/9", "1/10"}, rows(frm))

        frm.F12KeyProc()
        Application.DoEvents()
        Assert.True(frm.IsDisposed)
        ' Received.Last is this viewer's return. It is keyed by the viewer's screen ID and carries
        ' an empty ArrayList when no other patient was chosen.
        Assert.Equal("I01010F010", CStr(owner.Received.Last.Value.Key))
        Assert.Empty(CType(owner.Received.Last.Value.Value, ArrayList))
    End Sub

    <Fact>
    Public Sub SerialGrouping_NoneForDiv1OutsideGroupsOrOtherItems()
        '（000・組の区分1 は History_… の 1・2。同じ組でも文字1 の違う 5、病歴番号の違う 4 は入らない）
        '組の無い区分1：同じ区分1 の 7 があっても自分のシリアルだけ
        Dim frm As I01.I01010F010 = open("TI01000001", "000", 6)
        ' Serial 6's division 1 (10) belongs to no group, so serial 7 with the same value is not
        ' added.
        Assert.Equal(New String() {"6/1"}, rows(frm))
        frm.F12KeyProc()
        '000 以外の管理物：自分のシリアルだけ
        frm = open("TI01000001", "T01", 1)
        ' T01 serial 1 uses a grouped division 1 (90) but is not item 000, so serial 2 is not
        ' added.
        Assert.Equal(New String() {"1/1"}, rows(frm))
        frm.F12KeyProc()
    End Sub

    <Fact>
    Public Sub MissingItem_ShowsE0003_AndIsNotShown()
        Using w As New MsgBoxWatcher()
            ' No item row has serial 99. The screen shows E0003, nextForm is refused, and open
            ' returns Nothing.
            Assert.Null(open("TI01000001", "000", 99))
            Assert.True(w.Saw("管理物情報が存在しないため、表示できません。"))
        End Using
        '選び直した患者に管理物が無いときも E0003 を出して閉じる
        Dim frm As I01.I01010F010 = open("TI01000001", "000", 1)
        Using w As New MsgBoxWatcher()
            ' Calls rcvData as if XSP070F010 had returned OK with patient 4, who has no items at
            ' all. The viewer is expected to show E0003 and close.
            frm.rcvData(frmBase.Enum_FormReturn.OK, New DictionaryEntry("XSP070F010", New clsXSP000F030(clsXSP000F030.Enum_ExeMode.eUpdate, "TI01000004")))
            Application.DoEvents()
            Assert.True(w.Saw("管理物情報が存在しないため、表示できません。"))
        End Using
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub PatientChosenInSearch_ShowsThatPatientsHistory_AndReturnsIt()
        Dim frm As I01.I01010F010 = open("TI01000001", "000", 1)

        'XSP070F010 が患者を選んで閉じたときの戻り
        frm.rcvData(frmBase.Enum_FormReturn.OK, New DictionaryEntry("XSP070F010", New clsXSP000F030(clsXSP000F030.Enum_ExeMode.eUpdate, "TI01000002")))
        ' The call has the same shape as the patient search returning OK with a chosen patient;
        ' DoEvents lets the reload finish.
        Application.DoEvents()

        Assert.Equal("TI01000002", ctl(Of Button)(frm, "btn001I01010F010").Text)
        Assert.Equal("ＴＩ０１次郎", ctl(Of Label)(frm, "lbl002I01010F010").Text)
        'その患者の管理物（病歴番号 B9）と、その組（シリアル 1・2）の履歴
        Assert.Equal("B9", ctl(Of Label)(frm, "lbl009I01010F010").Text)
        ' lbl009 shows patient 2's record number, B9. Serials 1 and 2 (division 1 90 and 91, text
        ' A, B9) form one group, and history numbers descend within serial 1.
        Assert.Equal(New String() {"1/2", "1/1", "2/1"}, rows(frm))
        '履歴の無い患者を選び直すと一覧は空
        frm.rcvData(frmBase.Enum_FormReturn.OK, New DictionaryEntry("XSP070F010", New clsXSP000F030(clsXSP000F030.Enum_ExeMode.eUpdate, "TI01000003")))
        ' Patient 3 has an item but no history rows, so the list becomes empty.
        Application.DoEvents()
        Assert.Equal("TI01000003", ctl(Of Button)(frm, "btn001I01010F010").Text)
        '（見出しを押して並べ直しても前の患者の行は戻らない）
        Dim dgv As DataGridView = ctl(Of DataGridView)(frm, "dgv004I01010F010")
        ' Sorting after the switch must not bring back patient 2's rows, so the sort works only on
        ' the current patient's data.
        GetType(DataGridView).GetMethod("OnColumnHeaderMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
            .Invoke(dgv, New Object() {New DataGridViewCellMouseEventArgs(dgv.Columns("c22004I01010F010").Index, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))})
        Assert.Empty(rows(frm))

        frm.F12KeyProc()
        Application.DoEvents()
        Dim last As KeyValuePair(Of frmBase.Enum_FormReturn, DictionaryEntry) = owner.Received.Last
        Assert.Equal(frmBase.Enum_FormReturn.OK, last.Key)
        ' The value is an ArrayList whose first element is a clsPRINELIN010_FLG. Its first item's
        ' patient must be the last one chosen, patient 3.
        Dim flg As PRINELIN.clsPRINELIN010_FLG = CType(CType(last.Value.Value, ArrayList)(0), PRINELIN.clsPRINELIN010_FLG)
        Assert.Equal("TI01000003", CType(flg.pArMngItem(0), PRINELIN.clsPRINELIN010).datPATIENT.PATIENT_NO)
    End Sub

End Class

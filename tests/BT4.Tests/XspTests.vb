Imports XSP

''' <summary>
''' XSP の共通クラスとテーブルクラス：検索条件の組立て（clsSearch / datSearchInput）、グリッドの並べ替え（clsGridSort）、
''' コンボの一覧（clsComboCom）、管理物・貸出情報・表示列設定のテーブルクラス。
''' データベースの行は SQL Server 代替を通して読み書きし、テストの行（患者番号 TXS…、管理物 T9X、職員 TXS…）は前後で消す。
''' </summary>
Public Class XspTests
    Implements IDisposable

    ''' <summary>
    ''' Runs once, before any instance is made, so the configuration is already set when the first
    ''' test constructor calls cleanup. Every clsDB opened in this class reads
    ''' clsSysMst.ctlConfigData.
    ''' </summary>
    Shared Sub New()
        clsSysMst.ctlConfigData = New clsConfig().getConfig
    End Sub

    ''' <summary>
    ''' xUnit makes a new instance for each test, so cleanup runs before every test. This also
    ''' removes rows left behind by an earlier run that stopped before Dispose.
    ''' </summary>
    Public Sub New()
        cleanup()
    End Sub

    ''' <summary>
    ''' Runs after each test and deletes the rows that test inserted, so no test sees another test's
    ''' seeded rows.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        cleanup()
    End Sub

#Region "補助"
    ''' <summary>
    ''' Each delete is limited to the test prefixes and codes. LTM_LENDCMB also covers MNGITEM_CD
    ''' 'XX', because the lend-info test seeds its combo name under that item code with CMB_CD '9X'.
    ''' </summary>
    Private Shared Sub cleanup()
        exec("DELETE FROM XTI_BASICINFO WHERE PATIENT_NO LIKE 'TXS%'")
        exec("DELETE FROM XTM_STAFF WHERE STAFF_CD LIKE 'TXS%'")
        exec("DELETE FROM LTI_MNGITEMINFO WHERE MNGITEM_CD = 'T9X'")
        exec("DELETE FROM LTI_LENDINFO WHERE MNGITEM_CD = 'T9X'")
        exec("DELETE FROM LTM_MNGITEM WHERE MNGITEM_CD = 'T9X'")
        exec("DELETE FROM LTM_DIV1 WHERE MNGITEM_CD = 'T9X'")
        exec("DELETE FROM LTM_MNGITEMMNGSTATUS WHERE MNGITEM_CD = 'T9X'")
        exec("DELETE FROM LTM_LENDCMB WHERE MNGITEM_CD IN ('T9X', 'XX') AND CMB_CD = '9X'")
        exec("DELETE FROM XTM_ITMSEL_LIST WHERE FORM_ID = 'TXSFORM'")
    End Sub

    ''' <summary>
    ''' Joins PATIENT_NO values in row order with commas, so a single string comparison checks both
    ''' which rows came back and their order. An empty table gives "".
    ''' </summary>
    Private Shared Function patientNos(ByVal tbl As DataTable) As String
        Dim lst As New List(Of String)
        For Each row As DataRow In tbl.Rows
            lst.Add(row("PATIENT_NO").ToString)
        Next
        Return String.Join(",", lst.ToArray)
    End Function

    ''' <summary>検索条件の画面（チェックボックスと値のコントロール）</summary>
    Private Shared Function makeSearchForm() As Form
        ' The control names here are the same as those referenced in makeSearchInputs, so
        ' getSearch can find each checkbox and its value controls on the form.
        Dim frm As New Form
        For Each name As String In New String() {"chkNo", "chkKnm", "chkGender", "chkBirth"}
            frm.Controls.Add(New CheckBox With {.Name = name})
        Next
        frm.Controls.Add(New BT_TextBox With {.Name = "txtNoFrom"})
        frm.Controls.Add(New BT_TextBox With {.Name = "txtNoTo"})
        frm.Controls.Add(New BT_TextBox With {.Name = "txtKnm"})
        frm.Controls.Add(New BT_Like With {.Name = "likKnm"})
        frm.Controls.Add(New BT_MultiComboBox With {.Name = "cmbGender"})
        frm.Controls.Add(New BT_Date With {.Name = "dteFrom"})
        frm.Controls.Add(New BT_Date With {.Name = "dteTo"})
        Return frm
    End Function

    ''' <summary>
    ''' Registers four conditions. Table code "1" holds the patient-number range and the kana LIKE
    ''' condition; table code "2" holds gender equality and the birth-date range. getSqlWhere and
    ''' setDbParamDa use the table code to choose which conditions to include.
    ''' </summary>
    Private Shared Function makeSearchInputs() As datSearchInput()
        Return New datSearchInput() {
            New datSearchInput("chkNo", "1", "XTI_BASICINFO.PATIENT_NO", clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE,
                New datSearchInput.clsLinkControls() {
                    New datSearchInput.clsLinkControls("txtNoFrom", clsSearch.ENUM_SQL_CTYPE.SQL_START, clsDB.Enum_dbType.STRING),
                    New datSearchInput.clsLinkControls("txtNoTo", clsSearch.ENUM_SQL_CTYPE.SQL_END, clsDB.Enum_dbType.STRING)}),
            New datSearchInput("chkKnm", "1", "XTI_BASICINFO.PATIENT_KNM", clsSearch.ENUM_SEARCH_TYPE.SEARCH_LIKE,
                New datSearchInput.clsLinkControls() {
                    New datSearchInput.clsLinkControls("txtKnm", clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, clsDB.Enum_dbType.STRING),
                    New datSearchInput.clsLinkControls("likKnm", clsSearch.ENUM_SQL_CTYPE.SQL_LIKE, clsDB.Enum_dbType.STRING)}),
            New datSearchInput("chkGender", "2", "XTI_BASICINFO.GENDER_CD", clsSearch.ENUM_SEARCH_TYPE.SEARCH_EQUAL,
                New datSearchInput.clsLinkControls() {
                    New datSearchInput.clsLinkControls("cmbGender", clsSearch.ENUM_SQL_CTYPE.SQL_CONDITION, clsDB.Enum_dbType.STRING)}),
            New datSearchInput("chkBirth", "2", "XTI_BASICINFO.BIRTH_DT", clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE,
                New datSearchInput.clsLinkControls() {
                    New datSearchInput.clsLinkControls("dteFrom", clsSearch.ENUM_SQL_CTYPE.SQL_START, clsDB.Enum_dbType.DATE),
                    New datSearchInput.clsLinkControls("dteTo", clsSearch.ENUM_SQL_CTYPE.SQL_END, clsDB.Enum_dbType.DATE)})
        }
    End Function

    ''' <summary>条件文を {0} に入れた SELECT をパラメータ付きで実行します（tableCd のパラメータ）。</summary>
    Private Shared Function runSearch(ByVal sch As clsSearch, ByVal sqlFmt As String, ByVal where As String, ByVal tableCd As String) As DataTable
        ' The SQL text is set before setDbParamDa binds the values of the conditions for tableCd.
        ' The query then runs, and the adapter fills tbl.
        Dim tbl As New DataTable
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQLDa(String.Format(sqlFmt, where), False)
            sch.setDbParamDa(db, tableCd)
            db.execQueryDa(tbl)
        End Using
        Return tbl
    End Function
#End Region

#Region "検索条件"
    <Fact>
    Public Sub SearchConditionsBuildParameterisedWhereThatSelectsSeededRows()
        ' TXS009 matches the kana "ヤマ" but lies outside the number range, so it tests the range.
        exec("INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_KNM, GENDER_CD, BIRTH_DT) VALUES ('TXS001', N'ヤマダ　タロウ', '1', '1980-01-10T00:00:00')")
        ' Birth time 15:30 on the range's end day tests that the end date reaches to the end of
        ' that day.
        exec("INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_KNM, GENDER_CD, BIRTH_DT) VALUES ('TXS002', N'ヤマモト　ハナコ', '2', '1980-01-31T15:30:00')")
        ' The kana contains "ヤマ" but does not start with it, so it separates a forward match from
        ' a partial match.
        exec("INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_KNM, GENDER_CD, BIRTH_DT) VALUES ('TXS003', N'タナカ　ヤマオ', '2', '1980-02-01T00:00:00')")
        exec("INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_KNM, GENDER_CD, BIRTH_DT) VALUES ('TXS009', N'ヤマダ　ジロウ', '1', '1980-01-20T00:00:00')")

        Using frm As Form = makeSearchForm()
            Dim sch As New clsSearch
            ' Clears any registered conditions before the four search inputs are added.
            sch.delControl()
            sch.addContorl(makeSearchInputs())

            '患者番号 TXS001～TXS003（逆に入れても範囲）、カナの前方一致「ヤマ」
            CType(frm.Controls("chkNo"), CheckBox).Checked = True
            frm.Controls("txtNoFrom").Text = "TXS001"
            frm.Controls("txtNoTo").Text = "TXS003"
            CType(frm.Controls("chkKnm"), CheckBox).Checked = True
            frm.Controls("txtKnm").Text = "ヤマ"
            CType(frm.Controls("likKnm"), BT_Like).MatchingCriteria = BT_Like.Enum_MatchingCriteria.cForward
            ' getSearch reads the checked conditions from the form and returns True here because
            ' at least one has a value. Compare the False result below, when none do.
            Assert.True(sch.getSearch(frm))

            ' With False, the clause begins with "AND ", which is why the query template below
            ' starts from "WHERE 1 = 1". The asserts that follow check that no entered value
            ' appears literally, so the values must go in as parameters.
            Dim where1 As String = sch.getSqlWhere("1", False)
            Assert.StartsWith("AND ", where1)
            Assert.DoesNotContain("TXS0", where1)
            Assert.DoesNotContain("ヤマ", where1)
            ' Nothing under table code "2" is checked yet, so even the WHERE form is empty.
            Assert.Equal("", sch.getSqlWhere("2", True))
            Assert.StartsWith("WHERE ", sch.getSqlWhere("1", True))
            ' Worked trace: the range TXS001 to TXS003 keeps 001, 002 and 003. A forward match on
            ' "ヤマ" then drops 003, whose kana starts "タナカ". 009 is outside the range. The result
            ' is "TXS001,TXS002".
            Assert.Equal("TXS001,TXS002",
                         patientNos(runSearch(sch, "SELECT PATIENT_NO FROM XTI_BASICINFO WHERE 1 = 1 {0} ORDER BY PATIENT_NO", where1, "1")))

            '部分一致にすると「タナカ　ヤマオ」も入る
            CType(frm.Controls("likKnm"), BT_Like).MatchingCriteria = BT_Like.Enum_MatchingCriteria.cBoth
            ' The search is read again because sch keeps the values from the last getSearch and
            ' does not follow control changes on its own.
            sch.getSearch(frm)
            Assert.Equal("TXS001,TXS002,TXS003",
                         patientNos(runSearch(sch, "SELECT PATIENT_NO FROM XTI_BASICINFO {0} ORDER BY PATIENT_NO", sch.getSqlWhere("1", True), "1")))

            '性別の一致と生年月日の範囲（終了日はその日の終わりまで）をテーブルコード 2 に足し、全テーブルの条件で検索
            CType(frm.Controls("chkGender"), CheckBox).Checked = True
            frm.Controls("cmbGender").Text = "2"
            CType(frm.Controls("chkBirth"), CheckBox).Checked = True
            CType(frm.Controls("dteFrom"), BT_Date).DateValue = New Date(1980, 1, 1)
            CType(frm.Controls("dteTo"), BT_Date).DateValue = New Date(1980, 1, 31)
            ' Worked trace with Nothing as the table code, which selects the conditions of every
            ' table. Gender '2' keeps 002 and 003. The birth range keeps 002 even at 15:30 on the
            ' end day but drops 003, born after the end date. The number range and the "ヤマ"
            ' partial match both still hold for 002, so only "TXS002" is left.
            sch.getSearch(frm)
            Assert.StartsWith("AND ", sch.getSqlWhere("2", False))
            Assert.Equal("TXS002",
                         patientNos(runSearch(sch, "SELECT PATIENT_NO FROM XTI_BASICINFO {0} ORDER BY PATIENT_NO", sch.getSqlWhere(Nothing, True), Nothing)))

            'チェックの無い条件・値の無い条件は使わない
            For Each name As String In New String() {"chkNo", "chkKnm", "chkBirth"}
                CType(frm.Controls(name), CheckBox).Checked = False
            Next
            ' Gender stays checked but has no value, so it is skipped as well, and getSearch
            ' returns False.
            frm.Controls("cmbGender").Text = ""
            Assert.False(sch.getSearch(frm))
            Assert.Equal("", sch.getSqlWhere(Nothing, True))
            ' sch is not in a Using block, so it is disposed here explicitly.
            sch.Dispose()
        End Using
    End Sub
#End Region

#Region "グリッドの並べ替え"
    <Fact>
    Public Sub GridSortOrdersByValueTypeTogglesClickedKeyAndKeepsFixedKeys()
        Dim tbl As New DataTable
        tbl.Columns.Add("NO", GetType(Integer))
        tbl.Columns.Add("GRP", GetType(String))
        tbl.Columns.Add("SEQ", GetType(Integer))
        ' NO values 10, 9, 100, 9 with SEQ 1 to 4. A text sort would put "100" before "9", so the
        ' expected orders show that the sort is numeric.
        tbl.Rows.Add(10, "B", 1)
        tbl.Rows.Add(9, "A", 2)
        tbl.Rows.Add(100, "A", 3)
        tbl.Rows.Add(9, "B", 4)

        Using frm As New Form, dgv As New DataGridView
            frm.Controls.Add(dgv)
            ' Only the three named columns exist. Their names ("cNO" and so on) differ from
            ' DataPropertyName: clsGridSort entries are keyed by grid column name, while the
            ' DictionaryEntry keys name data fields.
            dgv.AutoGenerateColumns = False
            For Each col As String In New String() {"NO", "GRP", "SEQ"}
                ' With programmatic sort mode, header clicks do not sort on their own, and the
                ' sort glyph is set by SortRow.
                dgv.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "c" & col, .DataPropertyName = col, .SortMode = DataGridViewColumnSortMode.Programmatic})
            Next
            dgv.DataSource = tbl

            Dim srt As New clsGridSort
            ' Reads the bound table's DefaultView. The assertions therefore check the order
            ' SortRow gives that view, not the grid's own sort.
            Dim order = Function() String.Join(",", tbl.DefaultView.Cast(Of DataRowView).Select(Function(r) r("SEQ").ToString).ToArray)

            '数値の列は数値の順、クリックした列（NONE）は 2 回目で降順、同じ値は SEQ の降順
            srt.Add("cNO", New ArrayList From {New DictionaryEntry("NO", clsGridSort.Enum_SortType.NONE),
                                              New DictionaryEntry("SEQ", clsGridSort.Enum_SortType.DESC)})
            ' Worked trace: numeric NO gives 9, 9, 10, 100. The tie on 9 is broken by SEQ
            ' descending (4 before 2), so the order is "4,2,1,3". The third argument is the column
            ' index.
            srt.SortRow(dgv, "cNO", 0)
            Assert.Equal("4,2,1,3", order())
            ' A second click flips only the NONE key: 100, 10, then the 9s still by SEQ
            ' descending, giving "3,1,4,2".
            srt.SortRow(dgv, "cNO", 0)
            Assert.Equal("3,1,4,2", order())
            Assert.Equal(SortOrder.Descending, dgv.Columns(0).HeaderCell.SortGlyphDirection)

            'ASC のキーはクリックしても昇順のまま
            srt.Clear()
            srt.Add("cGRP", New ArrayList From {New DictionaryEntry("GRP", clsGridSort.Enum_SortType.ASC),
                                               New DictionaryEntry("NO", clsGridSort.Enum_SortType.ASC)})
            ' Worked trace: GRP A gives NO 9 (SEQ 2) and 100 (SEQ 3); GRP B gives NO 9 (SEQ 4) and
            ' 10 (SEQ 1). The result is "2,3,4,1" after both clicks, because ASC keys do not flip.
            srt.SortRow(dgv, "cGRP", 1)
            srt.SortRow(dgv, "cGRP", 1)
            Assert.Equal("2,3,4,1", order())

            '登録の無い列はその列の値で並べる
            srt.Clear()
            ' getItm returns Nothing for a column with no registered keys.
            Assert.Null(srt.getItm("cSEQ"))
            ' The unregistered column sorts by its own SEQ values, ascending on the first click.
            srt.SortRow(dgv, "cSEQ", 2)
            Assert.Equal("1,2,3,4", order())
        End Using
    End Sub
#End Region

#Region "コンボの一覧"
    <Fact>
    Public Sub ComboListsComeFromMastersWithTheColumnsTheCombosBind()
        ' Staff division '01' is expected in the Doctor list and '02' is not, and both are in the
        ' STAFF list.
        exec("INSERT INTO XTM_STAFF (STAFF_CD, STAFF_NM, STAFFDIV_CD, DSPORDER) VALUES ('TXSDOC', N'医師テスト', '01', 1)")
        exec("INSERT INTO XTM_STAFF (STAFF_CD, STAFF_NM, STAFFDIV_CD, DSPORDER) VALUES ('TXSNRS', N'看護テスト', '02', 2)")
        Dim cmb As New clsComboCom
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            Dim staff As DataTable = cmb.getCombo(db, clsComboCom.Enum_ComboType.STAFF)
            Assert.Equal(1, staff.Select("STAFF_CD = 'TXSNRS' AND STAFF_NM = '看護テスト'").Length)
            Assert.Equal(1, staff.Select("STAFF_CD = 'TXSDOC'").Length)

            Dim doctor As DataTable = cmb.getCombo(db, clsComboCom.Enum_ComboType.Doctor)
            Assert.Equal(1, doctor.Select("STAFF_CD = 'TXSDOC'").Length)
            Assert.Equal(0, doctor.Select("STAFF_CD = 'TXSNRS'").Length)

            ' The gender and registration-status lists come from master rows already in the
            ' database; this test does not seed them.
            Dim gender As DataTable = cmb.getCombo(db, clsComboCom.Enum_ComboType.GENDER)
            Assert.Equal("男", gender.Select("GENDER_CD = '1'")(0)("GENDER_NM"))

            Dim regStatus As DataTable = cmb.getCombo(db, clsComboCom.Enum_ComboType.TYPE_REG_STATUS)
            Assert.True(regStatus.Columns.Contains("REG_STATUS_CD") AndAlso regStatus.Columns.Contains("REG_STATUS_NM"))
            Assert.Equal("未登録", regStatus.Select("REG_STATUS_CD = '0'")(0)("REG_STATUS_NM"))

            Dim keepLct As DataTable = cmb.getCombo(db, clsComboCom.Enum_ComboType.LENDITEM_MNGSTATUS_KT)
            ' The keep-location list is only checked for non-empty rows and for the column names
            ' the combo binds to.
            Assert.True(keepLct.Rows.Count > 0 AndAlso keepLct.Columns.Contains("KEEPLCT_CD") AndAlso keepLct.Columns.Contains("KEEPLCT_NM"))
        End Using
    End Sub
#End Region

#Region "テーブルクラス"
    <Fact>
    Public Sub ManagedItemInfoQueriesJoinMasterNamesAndFindVolumes()
        ' COLOR_CD_R 200 should come back as MNGITEM_COLOR_R in the joined record.
        exec("INSERT INTO LTM_MNGITEM (MNGITEM_CD, MNGITEM_NM, MNGITEM_RNM, DIV1TITLE, DIV1TITLE_RNM, DSPORDER, COLOR_CD_R) VALUES ('T9X', N'テスト管理物', N'テスト', N'区分', N'区', 1, 200)")
        exec("INSERT INTO LTM_DIV1 (MNGITEM_CD, DIV1_CD, DIV1_NM, DIV1_RNM, DSPORDER) VALUES ('T9X', '01', N'外来', N'外', 1)")
        exec("INSERT INTO LTM_LENDCMB (MNGITEM_CD, DIV_CD, CMB_CD, CMBCNT_NM, CMBCNT_RNM, DSPORDER) VALUES ('T9X', '1', '9X', N'コンボ名', N'コ', 1)")
        exec("INSERT INTO XTM_STAFF (STAFF_CD, STAFF_NM, STAFFDIV_CD, DSPORDER) VALUES ('TXSREP', N'受領者テスト', '03', 5)")
        exec("INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_NM) VALUES ('TXS010', N'患者テスト')")
        ' Serial 1 carries every code that the join resolves to a name: division, recipient staff,
        ' lend combo and status.
        exec("INSERT INTO LTI_MNGITEMINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, DIV1_CD, RECIPIENT_CD, MNGITEMCMB1, MNGSTATUS_CD) VALUES ('TXS010', 'T9X', 1, '01', 'TXSREP', '9X', '01')")
        ' Serial 2 has VOLUMEKEY 1, making it a child volume of serial 1. chkMngItem_Children
        ' relies on this below.
        exec("INSERT INTO LTI_MNGITEMINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, VOLUMEKEY) VALUES ('TXS010', 'T9X', 2, 1)")
        exec("INSERT INTO LTM_MNGITEMMNGSTATUS (MNGITEM_CD, MNGSTATUS_CD, MNGSTATUS_NM, DSPORDER, FIXED_CD3) VALUES ('T9X', '01', N'保管中', 1, '2')")

        Using cli As New clsLTI_MNGITEMINFO
            '呼出し元と同じ別名 A の条件文
            Dim tbl As DataTable = cli.getALL_MngInfo("WHERE (A.PATIENT_NO='TXS010' AND A.MNGITEM_CD='T9X' AND A.SERIAL_NO='1') ")
            Assert.Equal(1, tbl.Rows.Count)
            Dim row As DataRow = tbl.Rows(0)
            Assert.Equal("患者テスト", row("PATIENT_NM"))
            Assert.Equal("区", row("DIV1TITLE_RNM"))
            Assert.Equal("外来", row("DIV1_NM"))
            Assert.Equal("受領者テスト", row("REP_STAFF_NM"))
            Assert.Equal("コンボ名", row("LENDCMB1_NM"))
            Assert.Equal("保管中", row("MNGSTATUS_NM"))

            ' getMngiteminfoJoinOneRec returns Nothing when no row matches, as the serial 3 lookup
            ' shows.
            Dim rec As datLTI_MNGITEMINFO_Join_OneRec = cli.getMngiteminfoJoinOneRec("TXS010", "T9X", 1)
            Assert.Equal("テスト管理物", rec.MNGITEM_NM)
            Assert.Equal(200, CInt(rec.MNGITEM_COLOR_R))
            Assert.Null(cli.getMngiteminfoJoinOneRec("TXS010", "T9X", 3))

            ' Serial 1 has serial 2 pointing to it, so this is True; nothing points to serial 2,
            ' so that check is False.
            Assert.True(cli.chkMngItem_Children("TXS010", "T9X", 1))
            Assert.False(cli.chkMngItem_Children("TXS010", "T9X", 2))
        End Using

        '状況の固定コード３：該当なしは値の無いレコード
        Dim sts As New clsLTM_MNGITEMMNGSTATUS
        ' Finds the status whose FIXED_CD3 matches: '2' is the code seeded for status '01'.
        Assert.Equal("01", sts.getMngItemKbn3("T9X", "2").MNGSTATUS_CD)
        ' A value with no match still returns a record object, with empty fields, instead of
        ' Nothing, so callers must test a field such as MNGITEM_CD.
        Dim none As datLTM_MNGITEMMNGSTATUS_Kbn = sts.getMngItemKbn3("T9X", "1")
        Assert.NotNull(none)
        Assert.Null(none.MNGITEM_CD)
    End Sub

    <Fact>
    Public Sub LendInfoFindsOpenLendingAndJoinsLendComboNames()
        ' The combo name is seeded under item code 'XX' and division '3', not under 'T9X'. The
        ' lend-info join finds it through that pair.
        exec("INSERT INTO LTM_LENDCMB (MNGITEM_CD, DIV_CD, CMB_CD, CMBCNT_NM, CMBCNT_RNM, DSPORDER) VALUES ('XX', '3', '9X', N'貸出先科', N'科', 1)")
        ' Lending 1 has a BACK_DT (returned), and lending 2 has none (still out), so only lending
        ' 2 counts as open.
        exec("INSERT INTO LTI_LENDINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO, ISSUE_DT, BACK_DT, LENDCMB1) VALUES ('TXS020', 'T9X', 1, 1, '2024-01-01T00:00:00', '2024-01-05T00:00:00', '9X')")
        exec("INSERT INTO LTI_LENDINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO, ISSUE_DT, LENDCMB1) VALUES ('TXS020', 'T9X', 1, 2, '2024-02-01T00:00:00', '9X')")

        Using cli As New clsLTI_LENDINFO
            ' Returns the open lending, that is the row whose BACK_DT is null: LENDSERIAL_NO 2.
            Dim open As datLTI_LENDINFO_OneRec = cli.getLend_BackDtNull("TXS020", "T9X", 1)
            Assert.Equal(2, open.LENDSERIAL_NO)
            Assert.Equal(New Date(2024, 2, 1), open.ISSUE_DT)
            Assert.Equal("貸出先科", cli.getLend_BackDtNull_Join("TXS020", "T9X", 1).CMBCNT_NM1)
            ' Serial 2 has no lending rows, so the result is Nothing.
            Assert.Null(cli.getLend_BackDtNull("TXS020", "T9X", 2))

            ' Matches on all four key parts; lending 3 does not exist.
            Assert.True(cli.chkLendInfoFind("TXS020", "T9X", 1, 1))
            Assert.False(cli.chkLendInfoFind("TXS020", "T9X", 1, 3))

            '呼出し元と同じ別名 LDINFO の条件文
            Dim tbl As DataTable = cli.getALL_LendInfo("WHERE (LDINFO.PATIENT_NO='TXS020' AND LDINFO.MNGITEM_CD='T9X' AND LDINFO.SERIAL_NO='1' AND LDINFO.LENDSERIAL_NO='1') ")
            Assert.Equal(1, tbl.Rows.Count)
            Assert.Equal("貸出先科", tbl.Rows(0)("LDCMB1_CMBCNT_NM"))
        End Using
    End Sub

    <Fact>
    Public Sub GridColumnLayoutIsSavedPerUserAndAppliedBack()
        Using frm As New Form, dgv As New DataGridView
            frm.Controls.Add(dgv)
            ' SELECTED is the first column (display index 0). It is kept out of the saved layout
            ' below.
            For Each col As String In New String() {"SELECTED", "A", "B", "C"}
                dgv.Columns.Add(New DataGridViewTextBoxColumn With {.Name = col, .HeaderText = col & "列"})
            Next
            Dim sel As New clsXTM_ITMSEL_LIST
            ' Returns Nothing when nothing is saved for this form, grid and user.
            Assert.Null(sel.getDispClm("TXSFORM", "dgv", "TXSUSER"))

            '設定（C を A の前へ、B を非表示）を反映して保存（SELECTED は保存しない）
            sel.setDispClm(dgv, New ArrayList From {
                New datXTM_ITMSEL_LIST With {.COLUMN_NM = "C", .DSPORDER = 1, .DSP_FLG = 1},
                New datXTM_ITMSEL_LIST With {.COLUMN_NM = "A", .DSPORDER = 2, .DSP_FLG = 1},
                New datXTM_ITMSEL_LIST With {.COLUMN_NM = "B", .DSPORDER = 3, .DSP_FLG = 0}})
            ' C moves to display index 1, not 0, because SELECTED is not in the list and keeps
            ' index 0.
            Assert.Equal(1, dgv.Columns("C").DisplayIndex)
            Assert.False(dgv.Columns("B").Visible)
            ' The last argument names columns left out of the saved layout. Four grid columns
            ' minus SELECTED gives 3 saved rows.
            sel.exeUpdDispClm("TXSUSER", "TXSFORM", "dgv", dgv, New String() {"SELECTED"})
            Dim saved As ArrayList = sel.getDispClm("TXSFORM", "dgv", "TXSUSER")
            Assert.Equal(3, saved.Count)
            ' Saving for a user does not create a default layout for the form and grid.
            Assert.Null(sel.getDispDefaultClm("TXSFORM", "dgv"))

            '別のグリッドに反映
            Using dgv2 As New DataGridView
                frm.Controls.Add(dgv2)
                For Each col As String In New String() {"SELECTED", "A", "B", "C"}
                    dgv2.Columns.Add(New DataGridViewTextBoxColumn With {.Name = col})
                Next
                ' Applying the saved list to a second grid gives the same order and visibility.
                ' SELECTED is not in the list, so it stays visible.
                sel.setDispClm(dgv2, saved)
                Assert.Equal(1, dgv2.Columns("C").DisplayIndex)
                Assert.Equal(2, dgv2.Columns("A").DisplayIndex)
                Assert.False(dgv2.Columns("B").Visible)
                Assert.True(dgv2.Columns("SELECTED").Visible)
            End Using

            '保存し直すと前の設定は置き換わる
            dgv.Columns("B").Visible = True
            ' With Nothing excluded, all four columns are saved and replace the earlier three
            ' rows. All columns are visible now, so every DSP_FLG is 1.
            sel.exeUpdDispClm("TXSUSER", "TXSFORM", "dgv", dgv, Nothing)
            saved = sel.getDispClm("TXSFORM", "dgv", "TXSUSER")
            Assert.Equal(4, saved.Count)
            Assert.True(saved.Cast(Of datXTM_ITMSEL_LIST).All(Function(d) d.DSP_FLG = 1))
        End Using
    End Sub
#End Region

End Class

Imports XSP

''' <summary>
''' XSP の画面：呼出し元（frmBase）の nextForm で開き、画面の項目を設定してボタンの処理（F キー）を呼び、
''' 呼出し元の rcvData に返った結果とデータベースを確かめる。
''' テストの行（患者 TXF…、職員 TXF…、管理物 T8…、画面名 TXFOWNER）は前後で消す。
''' </summary>
Public Class XspFormTests
    Implements IDisposable

    ''' <summary>
    ''' Name given to the owner form, and the FORM_ID under which the title and heading screens
    ''' store rows, as the getTitle and getPremises calls with this value show; cleanup deletes
    ''' those rows by it.
    ''' </summary>
    Private Const CST_OWNER As String = "TXFOWNER"

    ''' <summary>
    ''' Runs once before any test instance is built, so clsDB and the screens find a loaded
    ''' configuration in clsSysMst.ctlConfigData before the first query.
    ''' </summary>
    Shared Sub New()
        clsSysMst.ctlConfigData = New clsConfig().getConfig
    End Sub

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets a fresh owner with an empty
    ''' Received list and an empty grid.
    ''' </summary>
    Private ReadOnly owner As RcvOwner

    ''' <summary>
    ''' Clears rows left by an earlier, interrupted run before inserting, so the two patient inserts
    ''' cannot hit existing keys and row counts start from a known set: exactly TXF0001 and TXF0002.
    ''' </summary>
    Public Sub New()
        cleanup()
        exec("INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_NM, PATIENT_KNM, GENDER_CD, BIRTH_DT) VALUES ('TXF0001', N'ＴＸＦ一郎', N'ﾃｽﾄｴﾌ ｲﾁﾛｳ', '1', '1970-05-05')")
        exec("INSERT INTO XTI_BASICINFO (PATIENT_NO, PATIENT_NM, PATIENT_KNM, GENDER_CD, BIRTH_DT) VALUES ('TXF0002', N'ＴＸＦ花子', N'ﾃｽﾄｴﾌ ﾊﾅｺ', '2', '1980-01-02')")
        owner = New RcvOwner With {.Name = CST_OWNER}
        owner.Show()
        ' Lets the owner's pending window messages run so it is fully shown before a test opens a
        ' child screen on it.
        pump()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Copies OpenForms into a list first, because disposing a form removes it from OpenForms
        ' and would change the collection while it is being enumerated.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' Only screens from the XSP and XCM namespaces are closed here; the owner is disposed
            ' after them, once its children are gone.
            If f.GetType().Namespace = "XSP" OrElse f.GetType().Namespace = "XCM" Then
                f.Dispose()
            End If
        Next
        owner.Dispose()
        ' Deletes the test rows again so the shared database keeps none of them after the test,
        ' whether it passed or failed.
        cleanup()
    End Sub

#Region "補助"
    ''' <summary>子画面から受け取った結果を記録する呼出し元。職員コンボ・名称ラベル・患者番号・一覧を持つ。</summary>
    Private Class RcvOwner
        Inherits frmBase
        ''' <summary>
        ''' Every rcvData call is appended in arrival order, so a test can count the results or
        ''' check that none were sent before reading Last.
        ''' </summary>
        Public ReadOnly Received As New List(Of KeyValuePair(Of frmBase.Enum_FormReturn, DictionaryEntry))
        Public ReadOnly txtPatient As New TextBox With {.Name = "txt001TXF"}
        ''' <summary>
        ''' LinkControl holds the label's name; the staff search screen is given both names and
        ''' writes the code into the combo and the staff name into the label.
        ''' </summary>
        Public ReadOnly cmbStaff As New BT_MultiComboBox With {.Name = "cmb002TXF", .LinkControl = "lbl003TXF", .StaffCombo = True}
        Public ReadOnly lblStaff As New Label With {.Name = "lbl003TXF"}
        Public ReadOnly dgv As New DataGridView With {.Name = "dgv004TXF", .AutoGenerateColumns = False, .AllowUserToAddRows = False}
        Public Sub New()
            Me.Controls.AddRange(New Control() {txtPatient, cmbStaff, lblStaff, dgv})
        End Sub
        Public Overrides Sub rcvData(ByVal ret As frmBase.Enum_FormReturn, ByVal de As DictionaryEntry)
            Received.Add(New KeyValuePair(Of frmBase.Enum_FormReturn, DictionaryEntry)(ret, de))
        End Sub
        ''' <summary>
        ''' Reads the newest result and throws on an empty list, so tests that expect nothing use
        ''' Assert.Empty(Received) instead.
        ''' </summary>
        Public ReadOnly Property Last As KeyValuePair(Of frmBase.Enum_FormReturn, DictionaryEntry)
            Get
                Return Received(Received.Count - 1)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Returns Nothing when the query finds no row, which the delete tests use with Assert.Null to
    ''' prove a row is gone; otherwise the first column of the first row.
    ''' </summary>
    Private Shared Function scalar(ByVal sql As String) As Object
        Dim tbl As New DataTable
        Using db As New clsDB(clsSysMst.ctlConfigData, False)
            db.setSQLDa(sql)
            db.execQueryDa(tbl)
        End Using
        If tbl.Rows.Count = 0 Then
            Return Nothing
        End If
        Return tbl.Rows(0)(0)
    End Function

    Private Shared Sub cleanup()
        exec("DELETE FROM XTI_BASICINFO WHERE PATIENT_NO LIKE 'TXF%'")
        exec("DELETE FROM LTI_MNGITEMINFO WHERE PATIENT_NO LIKE 'TXF%'")
        exec("DELETE FROM XTM_STAFF WHERE STAFF_CD LIKE 'TXF%'")
        ' Management item codes T8F, T8G and T8H are the only ones the item and division tests
        ' insert, so they are deleted by exact code rather than by pattern.
        exec("DELETE FROM LTM_MNGITEM WHERE MNGITEM_CD IN ('T8F', 'T8G', 'T8H')")
        exec("DELETE FROM LTM_DIV2 WHERE MNGITEM_CD IN ('T8F', 'T8G')")
        exec("DELETE FROM XTM_LEDGERSHEET_TITLE WHERE FORM_ID = '" & CST_OWNER & "'")
        exec("DELETE FROM XTM_PREMISES WHERE FORM_ID = '" & CST_OWNER & "'")
    End Sub

    ''' <summary>
    ''' Processes queued messages twenty times with a 10 ms sleep between, about 200 ms in all, so
    ''' Load and Shown handlers and dialogs opened by a screen get to run on this thread.
    ''' </summary>
    Private Shared Sub pump()
        For i As Integer = 1 To 20
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Next
    End Sub

    ''' <summary>一覧の、列 colName が value の行を現在の行にする。</summary>
    Private Shared Sub selectRow(ByVal dgv As DataGridView, ByVal colName As String, ByVal value As String)
        ' Matches the cell text as a string; a Nothing cell becomes an empty string and never
        ' matches a non-empty value.
        For Each row As DataGridViewRow In dgv.Rows
            If CStr(row.Cells(colName).Value) = value Then
                ' Setting CurrentCell also makes that row current, which the screens' F7 handlers
                ' then read as the chosen row.
                dgv.CurrentCell = row.Cells(colName)
                Exit Sub
            End If
        Next
        ' Failing here stops the test at the missing row, before a wrong row could be handed back.
        Throw New InvalidOperationException(value & " が一覧にありません")
    End Sub

    ''' <summary>
    ''' Joins the column's values in the grid's current row order with commas, e.g.
    ''' "TXF0001,TXF0002"; an empty grid gives an empty string.
    ''' </summary>
    Private Shared Function rowValues(ByVal dgv As DataGridView, ByVal colName As String) As String
        Dim lst As New List(Of String)
        For Each row As DataGridViewRow In dgv.Rows
            lst.Add(CStr(row.Cells(colName).Value))
        Next
        Return String.Join(",", lst.ToArray)
    End Function

    ''' <summary>呼出し元の一覧（PATIENT_NO, PATIENT_NM, BIRTH_DT, SELECTED のチェック列, SERIAL_NO）</summary>
    Private Sub makeOwnerGrid()
        ' The rows are built for the sort tests: two rows share the name 山田, so the second sort
        ' key decides their order, and SERIAL_NO repeats the value 1.
        Dim t As New DataTable
        t.Columns.Add("PATIENT_NO")
        t.Columns.Add("PATIENT_NM")
        t.Columns.Add("BIRTH_DT", GetType(Date))
        t.Columns.Add("SELECTED", GetType(Integer))
        t.Columns.Add("SERIAL_NO", GetType(Integer))
        t.Rows.Add("P3", "佐藤", New Date(1980, 1, 1), 0, 2)
        t.Rows.Add("P1", "山田", New Date(1970, 5, 5), 0, 3)
        t.Rows.Add("P2", "鈴木", New Date(1990, 3, 3), 0, 1)
        t.Rows.Add("P4", "山田", New Date(1960, 2, 2), 0, 1)
        ' Column names c01 to c05 differ from the data property names; the sort dialog offers and
        ' returns the property names, so its result can be set straight on DefaultView.Sort.
        owner.dgv.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "c01", .DataPropertyName = "PATIENT_NO", .HeaderText = "患者番号"})
        owner.dgv.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "c02", .DataPropertyName = "PATIENT_NM", .HeaderText = "氏名"})
        owner.dgv.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "c03", .DataPropertyName = "BIRTH_DT", .HeaderText = "生年月日"})
        owner.dgv.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "c04", .DataPropertyName = "SELECTED", .HeaderText = "選択"})
        owner.dgv.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "c05", .DataPropertyName = "SERIAL_NO", .HeaderText = "番号"})
        owner.dgv.DataSource = t
        pump()
    End Sub
#End Region

#Region "患者"
    <Fact>
    Public Sub PatientSearchStartsFromOwnersNumberAndHandsBackChosenPatient()
        ' The owner's patient box is filled first; the screen is given that box's name and starts
        ' its search from the text, so both TXF000 patients are listed on opening.
        owner.txtPatient.Text = "TXF000"
        ' The first argument is the key the owner gets back in the DictionaryEntry, as the
        ' assertion on "XSP010F010_1" below shows.
        Dim frm As New XSP010F010("XSP010F010_1", owner.txtPatient.Name, XSP010F010.Enum_XSP010F010_Prd.Normal)
        owner.nextForm(frm)
        pump()
        Dim dgv As DataGridView = ctl(Of DataGridView)(frm, "dgv012XSP010F010")
        Assert.Equal("TXF0001,TXF0002", rowValues(dgv, "c01012XSP010F010"))

        selectRow(dgv, "c01012XSP010F010", "TXF0002")
        ' F7 hands the current row back as a datXTI_BASICINFO_OneRec with result OK and closes the
        ' screen.
        frm.F7KeyProc()

        Assert.Equal(frmBase.Enum_FormReturn.OK, owner.Last.Key)
        Assert.Equal("XSP010F010_1", owner.Last.Value.Key)
        Dim rec As datXTI_BASICINFO_OneRec = CType(owner.Last.Value.Value, datXTI_BASICINFO_OneRec)
        Assert.Equal("TXF0002", rec.PATIENT_NO)
        Assert.Equal("ＴＸＦ花子", rec.PATIENT_NM)
        Assert.True(frm.IsDisposed OrElse Not frm.Visible)
    End Sub

    <Fact>
    Public Sub PatientSearchMatchesKanaAndNamePartlyAndClosesWithCancel()
        Dim frm As New XSP010F010("XSP010F010", owner.txtPatient.Name, XSP010F010.Enum_XSP010F010_Prd.Normal)
        owner.nextForm(frm)
        pump()
        Dim dgv As DataGridView = ctl(Of DataGridView)(frm, "dgv012XSP010F010")
        ' The owner's box is empty in this test, so the screen opens with no search done and an
        ' empty list.
        Assert.Equal(0, dgv.Rows.Count)

        ' Half-width kana matching part of TXF0002's kana name is enough for F11 to find only that
        ' patient.
        ctl(Of TextBox)(frm, "txt008XSP010F010").Text = "ｴﾌ ﾊﾅ"
        frm.F11KeyProc()
        Assert.Equal("TXF0002", rowValues(dgv, "c01012XSP010F010"))

        ' The kana condition is cleared so that only the partial name condition decides the second
        ' search.
        ctl(Of TextBox)(frm, "txt008XSP010F010").Text = String.Empty
        ctl(Of TextBox)(frm, "txt010XSP010F010").Text = "ＴＸＦ一"
        frm.F11KeyProc()
        Assert.Equal("TXF0001", rowValues(dgv, "c01012XSP010F010"))

        ' F12 here reports CANCEL with no value, unlike the entry screen below, which reports
        ' CLOSE.
        frm.F12KeyProc()
        Assert.Equal(frmBase.Enum_FormReturn.CANCEL, owner.Last.Key)
        Assert.Null(owner.Last.Value.Value)
    End Sub

    <Fact>
    Public Sub PatientEntryHandsBackTypedPatientRefusesUnknownAndClosesWithClose()
        Dim frm As New XSP170F010(XSP170F010.Enum_ExeMode.eBunsatu)
        owner.nextForm(frm)
        pump()
        Dim txt As TextBox = ctl(Of TextBox)(frm, "txt006XSP170F010")
        ' The watcher answers the message box with OK and records its text, so the refusal can be
        ' asserted without a user.
        Using w As New MsgBoxWatcher(DialogResult.OK)
            txt.Text = "TXF9999"
            frm.F7KeyProc()
            pump()
            Assert.True(w.Saw("処理対象データがありません"))
        End Using
        ' An unknown patient number sends nothing to the owner, and the screen stays usable for
        ' the next number.
        Assert.Empty(owner.Received)

        txt.Text = "TXF0001"
        frm.F7KeyProc()
        Assert.Equal(frmBase.Enum_FormReturn.OK, owner.Last.Key)
        Assert.Equal("XSP170F010", owner.Last.Value.Key)
        Assert.Equal("TXF0001", CType(owner.Last.Value.Value, datXTI_BASICINFO_OneRec).PATIENT_NO)

        Dim frm2 As New XSP170F010(XSP170F010.Enum_ExeMode.eBunsatu)
        owner.nextForm(frm2)
        pump()
        frm2.F12KeyProc()
        ' Closing this entry screen with F12 reports CLOSE and a Nothing value.
        Assert.Equal(frmBase.Enum_FormReturn.CLOSE, owner.Last.Key)
        Assert.Null(owner.Last.Value.Value)
    End Sub

    <Fact>
    Public Sub PatientListUpdatesOwnersPatientInDetailAndReportsItOnClose()
        ' An exact number lists only that patient; the last argument False means the detail screen
        ' is not opened on its own.
        Dim frm As New XSP070F010(XSP000F030.Enum_XSP000F030_ExeMode._2_SELECT, "TXF0001", Nothing, False)
        owner.nextForm(frm)
        pump()
        Dim dgv As DataGridView = ctl(Of DataGridView)(frm, "dgv012XSP070F010")
        Assert.Equal("TXF0001", rowValues(dgv, "c01012XSP070F010"))

        ' F8 opens the detail screen for the current row; it is found among the open forms because
        ' the test holds no reference to it.
        frm.F8KeyProc()
        pump()
        Dim detail As XSP000F030 = Application.OpenForms.OfType(Of XSP000F030).Single()
        ctl(Of TextBox)(detail, "txt009XSP000F030").Text = "ＴＸＦ一郎改"
        ctl(Of TextBox)(detail, "txt017XSP000F030").Text = "更新"
        ' Yes answers the update confirmation so the detail screen writes the changed name and
        ' remarks.
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            detail.F7KeyProc()
            pump()
        End Using
        Assert.Equal("ＴＸＦ一郎改", scalar("SELECT PATIENT_NM FROM XTI_BASICINFO WHERE PATIENT_NO = 'TXF0001'"))
        Assert.Equal("更新", scalar("SELECT REMARKS FROM XTI_BASICINFO WHERE PATIENT_NO = 'TXF0001'"))
        ' The list shows the new name, so it was reloaded after the detail screen saved.
        Assert.Equal("ＴＸＦ一郎改", CStr(dgv.Rows(0).Cells("c02012XSP070F010").Value))
        ' Editing in the detail screen sends nothing to the owner; the result reaches it only when
        ' the list closes.
        Assert.Empty(owner.Received)

        frm.F12KeyProc()
        Assert.Equal(frmBase.Enum_FormReturn.OK, owner.Last.Key)
        Assert.Equal("XSP070F010", owner.Last.Value.Key)
        ' The result is a clsXSP000F030, disposed here after its mode and patient number are
        ' checked.
        Using res As clsXSP000F030 = CType(owner.Last.Value.Value, clsXSP000F030)
            Assert.Equal(CStr(XSP000F030.Enum_XSP000F030_ExeMode._2_SELECT), res.pExeMode)
            Assert.Equal("TXF0001", res.pPatientNo)
        End Using
    End Sub

    <Fact>
    Public Sub PatientListHandsBackSelectedPatientOrNothingDone()
        ' A prefix lists both TXF000 patients, so the chosen one must be picked with selectRow.
        Dim frm As New XSP070F010(XSP000F030.Enum_XSP000F030_ExeMode._2_SELECT, "TXF000", Nothing, False)
        owner.nextForm(frm)
        pump()
        selectRow(ctl(Of DataGridView)(frm, "dgv012XSP070F010"), "c01012XSP070F010", "TXF0002")
        frm.F7KeyProc()
        Assert.Equal(frmBase.Enum_FormReturn.OK, owner.Last.Key)
        ' Mode "2" is the string form of _2_SELECT, the mode the list was opened with.
        Assert.Equal("2", CType(owner.Last.Value.Value, clsXSP000F030).pExeMode)
        Assert.Equal("TXF0002", CType(owner.Last.Value.Value, clsXSP000F030).pPatientNo)

        Dim frm2 As New XSP070F010(XSP000F030.Enum_XSP000F030_ExeMode._2_SELECT, "TXF0001", Nothing, False)
        owner.nextForm(frm2)
        pump()
        ' Closing with F12 after nothing was done reports CANCEL and mode eClose, unlike the test
        ' above, where an update had been made and F12 reported OK.
        frm2.F12KeyProc()
        Assert.Equal(frmBase.Enum_FormReturn.CANCEL, owner.Last.Key)
        Assert.Equal(CStr(clsXSP000F030.Enum_ExeMode.eClose), CType(owner.Last.Value.Value, clsXSP000F030).pExeMode)
    End Sub

    <Fact>
    Public Sub PatientDetailOpenedDirectlyDeletesPatientAndClosesList()
        ' The last argument True opens the patient's detail screen at once over the list.
        Dim frm As New XSP070F010(XSP000F030.Enum_XSP000F030_ExeMode._2_SELECT, "TXF0002", Nothing, True)
        owner.nextForm(frm)
        pump()
        Dim detail As XSP000F030 = Application.OpenForms.OfType(Of XSP000F030).Single()
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            detail.F5KeyProc()
            pump()
        End Using
        ' A second pump lets the list react to the detail screen closing before the asserts run.
        pump()

        Assert.Null(scalar("SELECT PATIENT_NO FROM XTI_BASICINFO WHERE PATIENT_NO = 'TXF0002'"))
        ' Exactly one result reaches the owner: mode "3" with the deleted patient's number, and
        ' the list is no longer visible.
        Assert.Equal(1, owner.Received.Count)
        Assert.Equal(frmBase.Enum_FormReturn.OK, owner.Last.Key)
        Assert.Equal("3", CType(owner.Last.Value.Value, clsXSP000F030).pExeMode)
        Assert.Equal("TXF0002", CType(owner.Last.Value.Value, clsXSP000F030).pPatientNo)
        Assert.False(frm.Visible)
    End Sub

    <Fact>
    Public Sub PatientDetailRefusesDeleteWithItemsAndEditInReferMode()
        ' A management item row for TXF0001 is what makes the detail screen refuse the delete.
        exec("INSERT INTO LTI_MNGITEMINFO (PATIENT_NO, MNGITEM_CD, SERIAL_NO) VALUES ('TXF0001', 'T8F', 1)")
        Dim frm As New XSP000F030(XSP000F030.Enum_XSP000F030_ExeMode._2_SELECT, "TXF0001")
        owner.nextForm(frm)
        pump()
        ' Yes and OK are both given so the watcher can answer each message box the delete attempt
        ' shows.
        Using w As New MsgBoxWatcher(DialogResult.Yes, DialogResult.OK)
            frm.F5KeyProc()
            pump()
            Assert.True(w.Saw("管理物が登録されているため、削除できません"))
        End Using
        Assert.Equal("TXF0001", scalar("SELECT PATIENT_NO FROM XTI_BASICINFO WHERE PATIENT_NO = 'TXF0001'"))
        ' The refused delete leaves the patient in place and sends nothing; only F12 then reports
        ' CANCEL.
        Assert.Empty(owner.Received)
        frm.F12KeyProc()
        Assert.Equal(frmBase.Enum_FormReturn.CANCEL, owner.Last.Key)

        ' In Refer_Mode the two buttons are disabled and the name box is read-only, and F7 leaves
        ' the stored name unchanged.
        Dim frm2 As New XSP000F030(XSP000F030.Enum_XSP000F030_ExeMode.Refer_Mode, "TXF0001")
        owner.nextForm(frm2)
        pump()
        Assert.False(ctl(Of Button)(frm2, "btn004XSP000F030").Enabled)
        Assert.False(ctl(Of Button)(frm2, "btn003XSP000F030").Enabled)
        Assert.True(ctl(Of TextBox)(frm2, "txt009XSP000F030").ReadOnly)
        frm2.F7KeyProc()
        Assert.Equal("ＴＸＦ一郎", scalar("SELECT PATIENT_NM FROM XTI_BASICINFO WHERE PATIENT_NO = 'TXF0001'"))
        frm2.F12KeyProc()
    End Sub
#End Region

#Region "一覧の並び順・表示項目"
    <Fact>
    Public Sub SortDialogBuildsExpressionFromChosenColumnsAndTheOwnerSortsByIt()
        makeOwnerGrid()
        Dim frm As New XSP020F010(owner.dgv, Nothing)
        owner.nextForm(frm)
        pump()
        ' The values set are data property names; chk011 turns the second key descending, giving
        ' "PATIENT_NM,BIRTH_DT DESC".
        ctl(Of ComboBox)(frm, "cmb007XSP020F010").SelectedValue = "PATIENT_NM"
        ctl(Of ComboBox)(frm, "cmb010XSP020F010").SelectedValue = "BIRTH_DT"
        ctl(Of CheckBox)(frm, "chk011XSP020F010").Checked = True
        frm.F7KeyProc()

        Assert.Equal(frmBase.Enum_FormReturn.OK, owner.Last.Key)
        Assert.Equal("XSP020F010", owner.Last.Value.Key)
        Assert.Equal("PATIENT_NM,BIRTH_DT DESC", owner.Last.Value.Value)
        CType(owner.dgv.DataSource, DataTable).DefaultView.Sort = CStr(owner.Last.Value.Value)
        ' Worked order: 佐藤 sorts first (P3), the two 山田 rows follow with P1 before P4 because P1's
        ' birth date is later under DESC, and 鈴木 (P2) comes last.
        Assert.Equal("P3,P1,P4,P2", rowValues(owner.dgv, "c01"))
    End Sub

    <Fact>
    Public Sub SortDialogOffersVisibleTextColumnsButNotFixedKeysAndSkipsRepeats()
        makeOwnerGrid()
        ' c05 is hidden, so SERIAL_NO must not be offered as a sort key.
        owner.dgv.Columns("c05").Visible = False
        Dim fixedKeys As New Specialized.OrderedDictionary
        fixedKeys.Add("PATIENT_NO", "患者番号")
        ' PATIENT_NO is passed as a fixed key; it is left out of the choices and its header text
        ' is shown in lbl005 instead.
        Dim frm As New XSP020F010(owner.dgv, fixedKeys, Nothing)
        owner.nextForm(frm)
        pump()
        Dim cmb As ComboBox = ctl(Of ComboBox)(frm, "cmb007XSP020F010")
        Dim offered As New List(Of String)
        For Each drv As DataRowView In cmb.Items
            offered.Add(drv("COL").ToString)
        Next
        ' The choices start with an empty entry, then only the visible text columns not fixed: c04
        ' is a check box column and c05 is hidden.
        Assert.Equal(",PATIENT_NM,BIRTH_DT", String.Join(",", offered.ToArray))
        Assert.Contains("患者番号", ctl(Of Label)(frm, "lbl005XSP020F010").Text)

        ctl(Of ComboBox)(frm, "cmb010XSP020F010").SelectedValue = "BIRTH_DT"
        ctl(Of CheckBox)(frm, "chk011XSP020F010").Checked = True
        ' BIRTH_DT chosen again as third key is dropped, and the unset first key adds nothing, so
        ' only the second key, descending, is returned.
        ctl(Of ComboBox)(frm, "cmb013XSP020F010").SelectedValue = "BIRTH_DT"
        frm.F7KeyProc()
        Assert.Equal("BIRTH_DT DESC", owner.Last.Value.Value)
    End Sub

    <Fact>
    Public Sub ColumnChooserAppliesOrderAndVisibilityToOwnersGrid()
        makeOwnerGrid()
        Dim def As New ArrayList
        ' Stored definitions: c03 first and c02 second, both shown, and c05 third but hidden; c01
        ' and c04 are not in the chooser's list.
        def.Add(New datXTM_ITMSEL_LIST With {.COLUMN_NM = "c03", .DSPORDER = 1, .DSP_FLG = 1})
        def.Add(New datXTM_ITMSEL_LIST With {.COLUMN_NM = "c02", .DSPORDER = 2, .DSP_FLG = 1})
        def.Add(New datXTM_ITMSEL_LIST With {.COLUMN_NM = "c05", .DSPORDER = 3, .DSP_FLG = 0})
        Dim frm As New XSP040F010(owner.dgv, def)
        owner.nextForm(frm)
        pump()
        Dim clb As CheckedListBox = ctl(Of CheckedListBox)(frm, "clb006XSP040F010")
        Dim items = Function() String.Join(",", clb.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray)
        ' On opening, the list follows the grid's current order and visibility, so 番号 (c05) is
        ' still checked despite its DSP_FLG of 0.
        Assert.Equal("氏名,生年月日,番号", items())
        Assert.True(clb.GetItemChecked(2))

        '既定値に戻し、番号を上へ動かして表示し、氏名を隠す
        frm.F3KeyProc()
        ' F3 restores the stored definitions: DSPORDER puts 生年月日 before 氏名, and 番号 becomes
        ' unchecked.
        Assert.Equal("生年月日,氏名,番号", items())
        Assert.False(clb.GetItemChecked(2))
        clb.SelectedIndex = 2
        ' btn007 moves the selected item up one place, so 番号 goes from index 2 to index 1.
        ctl(Of Button)(frm, "btn007XSP040F010").PerformClick()
        Assert.Equal("生年月日,番号,氏名", items())
        clb.SetItemChecked(1, True)
        clb.SetItemChecked(2, False)
        frm.F7KeyProc()

        Assert.Equal(frmBase.Enum_FormReturn.OK, owner.Last.Key)
        Assert.Equal("XSP040F010", owner.Last.Value.Key)
        Dim cols = owner.dgv.Columns.Cast(Of DataGridViewColumn).OrderBy(Function(c) c.DisplayIndex).Select(Function(c) c.Name & If(c.Visible, "", "-"))
        ' c01 stays first and c04 sits between c05 and c02 in the applied order; c02, now
        ' unchecked, is hidden, marked by the trailing minus.
        Assert.Equal("c01,c03,c05,c04,c02-", String.Join(",", cols.ToArray))
    End Sub
#End Region

#Region "職員・管理物・区分"
    <Fact>
    Public Sub StaffSearchWritesChosenStaffIntoOwnersComboAndLabel()
        exec("INSERT INTO XTM_STAFF (STAFF_CD, STAFF_NM, STAFFDIV_CD, DSPORDER) VALUES ('TXF01', N'ＴＸＦ医師', '01', 1)")
        exec("INSERT INTO XTM_STAFF (STAFF_CD, STAFF_NM, STAFFDIV_CD, DSPORDER) VALUES ('TXF02', N'ＴＸＦ看護師', '02', 2)")
        ' Codes are shown and stored, the name is shown as the extra display member, and
        ' SelectedIndex -1 clears the selection so any value after F7 comes from the search
        ' screen.
        owner.cmbStaff.DisplayMember = "STAFF_CD"
        owner.cmbStaff.ValueMember = "STAFF_CD"
        owner.cmbStaff.DisplayMemberEx = "STAFF_NM"
        owner.cmbStaff.DataSource = New clsComboCom().getCombo(Nothing, clsComboCom.Enum_ComboType.STAFF)
        owner.cmbStaff.SelectedIndex = -1
        Dim frm As New XSP030F010(owner.cmbStaff.Name, owner.cmbStaff.LinkControl, XSP030F010.Enum_ExeMode.Dialog, False)
        owner.nextForm(frm)
        pump()
        Dim dgv As DataGridView = ctl(Of DataGridView)(frm, "dgv010XSP030F010")
        ctl(Of TextBox)(frm, "txt008XSP030F010").Text = "ＴＸＦ看護"
        frm.F11KeyProc()
        ' The partial name matches only TXF02, so F7 hands back that row without selectRow.
        Assert.Equal("TXF02", rowValues(dgv, "c01010XSP030F010"))
        frm.F7KeyProc()

        Assert.Equal(frmBase.Enum_FormReturn.OK, owner.Last.Key)
        Assert.Equal("XSP030F010", owner.Last.Value.Key)
        Assert.Equal("TXF02", owner.Last.Value.Value)
        ' Besides returning the code as the result value, the screen sets the owner's combo and
        ' linked label found by the names it was given.
        Assert.Equal("TXF02", CStr(owner.cmbStaff.SelectedValue))
        Assert.Equal("ＴＸＦ看護師", owner.lblStaff.Text)
    End Sub

    <Fact>
    Public Sub StaffSearchForDoctorsListsOnlyDoctorsAndFiltersByDivision()
        exec("INSERT INTO XTM_STAFF (STAFF_CD, STAFF_NM, STAFFDIV_CD, DSPORDER) VALUES ('TXF01', N'ＴＸＦ医師', '01', 1)")
        exec("INSERT INTO XTM_STAFF (STAFF_CD, STAFF_NM, STAFFDIV_CD, DSPORDER) VALUES ('TXF02', N'ＴＸＦ看護師', '02', 2)")
        ' With the last argument True only TXF01, the staff with division '01', is listed and
        ' TXF02 is not.
        Dim frm As New XSP030F010(owner.cmbStaff.Name, owner.cmbStaff.LinkControl, XSP030F010.Enum_ExeMode.Dialog, True)
        owner.nextForm(frm)
        pump()
        Dim dgv As DataGridView = ctl(Of DataGridView)(frm, "dgv010XSP030F010")
        Assert.Contains("TXF01", rowValues(dgv, "c01010XSP030F010"))
        Assert.DoesNotContain("TXF02", rowValues(dgv, "c01010XSP030F010"))

        Dim frm2 As New XSP030F010(owner.cmbStaff.Name, owner.cmbStaff.LinkControl, XSP030F010.Enum_ExeMode.Dialog, False)
        ' The first screen is closed before the second is opened on the owner.
        frm.F12KeyProc()
        owner.nextForm(frm2)
        pump()
        ' Choosing division '02' in the filter combo and searching with F11 lists TXF02 and not
        ' TXF01.
        ctl(Of ComboBox)(frm2, "cmb006XSP030F010").SelectedValue = "02"
        frm2.F11KeyProc()
        Dim dgv2 As DataGridView = ctl(Of DataGridView)(frm2, "dgv010XSP030F010")
        Assert.Contains("TXF02", rowValues(dgv2, "c01010XSP030F010"))
        Assert.DoesNotContain("TXF01", rowValues(dgv2, "c01010XSP030F010"))
        frm2.F12KeyProc()
    End Sub

    <Fact>
    Public Sub ItemGroupSearchListsOnlyCopySourcesAndHandsBackItemCode()
        ' T8F is the copy source of itself and of T8G; T8H has no copy code.
        exec("INSERT INTO LTM_MNGITEM (MNGITEM_CD, MNGITEM_NM, MNGITEM_COPY_CD, DSPORDER) VALUES ('T8F', N'試験親', 'T8F', 1)")
        exec("INSERT INTO LTM_MNGITEM (MNGITEM_CD, MNGITEM_NM, MNGITEM_COPY_CD, DSPORDER) VALUES ('T8G', N'試験子', 'T8F', 2)")
        exec("INSERT INTO LTM_MNGITEM (MNGITEM_CD, MNGITEM_NM, DSPORDER) VALUES ('T8H', N'試験単独', 3)")
        ' In IN_MNGITEM_GRP mode with True only copy sources are listed, so T8F appears and T8G
        ' and T8H do not.
        Dim frm As New XSP240F010(XSP240F010.Enum_XSP240_SearchType.IN_MNGITEM_GRP, True)
        owner.nextForm(frm)
        pump()
        Dim dgv As DataGridView = ctl(Of DataGridView)(frm, "dgv005XSP240F010")
        Dim codes As String = rowValues(dgv, "c01005XSP240F010")
        Assert.Contains("T8F", codes)
        Assert.DoesNotContain("T8G", codes)
        Assert.DoesNotContain("T8H", codes)
        selectRow(dgv, "c01005XSP240F010", "T8F")
        frm.F7KeyProc()
        Assert.Equal(frmBase.Enum_FormReturn.OK, owner.Last.Key)
        Assert.Equal("XSP240F010", owner.Last.Value.Key)
        Assert.Equal("T8F", owner.Last.Value.Value)

        ' Opened without arguments, the screen lists T8G and T8H too.
        Dim frm2 As New XSP240F010()
        owner.nextForm(frm2)
        pump()
        codes = rowValues(ctl(Of DataGridView)(frm2, "dgv005XSP240F010"), "c01005XSP240F010")
        Assert.Contains("T8G", codes)
        Assert.Contains("T8H", codes)
        frm2.F12KeyProc()
        Assert.Equal(frmBase.Enum_FormReturn.CANCEL, owner.Last.Key)
    End Sub

    <Fact>
    Public Sub DivisionSearchHandsBackDivisionKindAndCodeOfTheItem()
        exec("INSERT INTO LTM_MNGITEM (MNGITEM_CD, MNGITEM_NM, DIV2TITLE, DSPORDER) VALUES ('T8F', N'試験親', N'保管庫', 1)")
        exec("INSERT INTO LTM_DIV2 (MNGITEM_CD, DIV2_CD, DIV2_NM, DSPORDER) VALUES ('T8F', 'A1', N'第一', 1)")
        exec("INSERT INTO LTM_DIV2 (MNGITEM_CD, DIV2_CD, DIV2_NM, DSPORDER) VALUES ('T8F', 'A2', N'第二', 2)")
        exec("INSERT INTO LTM_DIV2 (MNGITEM_CD, DIV2_CD, DIV2_NM, DSPORDER) VALUES ('T8G', 'B1', N'他', 1)")
        ' Only T8F's division rows are listed, in DSPORDER order, so T8G's B1 is left out; the
        ' title label is the item's DIV2TITLE followed by 検索.
        Dim frm As New XSP250F010(2, "T8F")
        owner.nextForm(frm)
        pump()
        Dim dgv As DataGridView = ctl(Of DataGridView)(frm, "dgv007XSP250F010")
        Assert.Equal("A1,A2", rowValues(dgv, "c01007XSP250F010"))
        Assert.Equal("保管庫検索", ctl(Of Label)(frm, "lbl002XSP250F010").Text)
        selectRow(dgv, "c01007XSP250F010", "A2")
        frm.F7KeyProc()

        Assert.Equal(frmBase.Enum_FormReturn.OK, owner.Last.Key)
        Assert.Equal("XSP250F010", owner.Last.Value.Key)
        ' The result value is itself a DictionaryEntry: the division kind as key and the chosen
        ' code as value.
        Dim kv As DictionaryEntry = CType(owner.Last.Value.Value, DictionaryEntry)
        Assert.Equal(XSP250F010.ENUM_DIV_FLG.Div2, kv.Key)
        Assert.Equal("A2", kv.Value)
    End Sub
#End Region

#Region "帳票タイトル・頭書"
    <Fact>
    Public Sub LedgerTitleEditorStoresNewTitleRenamesAndDeletes()
        ' Serial 0 stores a new title; the first title under the owner's FORM_ID gets serial "1"
        ' and the next new one "2".
        Dim frm As New XSP060F010(0, "月報")
        owner.nextForm(frm)
        pump()
        frm.F7KeyProc()
        Assert.Equal(frmBase.Enum_FormReturn.OK, owner.Last.Key)
        Assert.Equal("XSP060F010", owner.Last.Value.Key)
        Dim serial As String = CStr(owner.Last.Value.Value)
        Assert.Equal("1", serial)
        Assert.Equal("月報", New clsXTM_LEDGERSHEET_TITLE().getTitle(CST_OWNER).Rows(0)("TITLE"))

        Dim frm2 As New XSP060F010(0, "年報")
        owner.nextForm(frm2)
        pump()
        frm2.F7KeyProc()
        Assert.Equal("2", owner.Last.Value.Value)

        ' A non-zero serial edits that title in place, and the same serial is handed back.
        Dim frm3 As New XSP060F010(1, "月報")
        owner.nextForm(frm3)
        pump()
        ctl(Of TextBox)(frm3, "txt007XSP060F010").Text = "月報（改）"
        frm3.F7KeyProc()
        Assert.Equal("1", owner.Last.Value.Value)
        Assert.Equal("月報（改）", scalar("SELECT TITLE FROM XTM_LEDGERSHEET_TITLE WHERE FORM_ID = '" & CST_OWNER & "' AND TITLESERIAL_NO = 1"))

        Dim frm4 As New XSP060F010(2, "年報")
        owner.nextForm(frm4)
        pump()
        ' F5 deletes title 2 after the Yes confirmation and hands back an empty string, leaving
        ' one title for the owner.
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            frm4.F5KeyProc()
            pump()
        End Using
        Assert.Equal(frmBase.Enum_FormReturn.OK, owner.Last.Key)
        Assert.Equal(String.Empty, owner.Last.Value.Value)
        Assert.Equal(1, New clsXTM_LEDGERSHEET_TITLE().getTitle(CST_OWNER).Rows.Count)
    End Sub

    <Fact>
    Public Sub HeadingRegistrationStoresCommentsForOwnerAndNumberAndShowsThemAgain()
        ' Comments are stored under the owner's name and number 1; a box left blank is stored as
        ' Null, as COMMENT2 shows.
        Dim frm As New XSP050F010(XSP050F010.Enum_ExeMode.CREATE_LTP_ATM, 1)
        owner.nextForm(frm)
        pump()
        ctl(Of TextBox)(frm, "txt006XSP050F010").Text = "上部"
        ctl(Of TextBox)(frm, "txt012XSP050F010").Text = "コメント一"
        Using w As New MsgBoxWatcher(DialogResult.Yes)
            frm.F7KeyProc()
            pump()
        End Using
        Assert.Equal(frmBase.Enum_FormReturn.OK, owner.Last.Key)
        Assert.Equal("XSP050F010", owner.Last.Value.Key)
        Dim rec As datPremises_OneRec = New clsXTM_PREMISES().getPremises_OneRec_DataClass(CST_OWNER, 1)
        Assert.Equal("上部", rec.COMMENT_TOP)
        Assert.Equal("コメント一", rec.COMMENT1)
        Assert.Null(rec.COMMENT2)

        ' Opening again with the same mode and number loads the stored comments, and F12 then
        ' closes with CANCEL.
        Dim frm2 As New XSP050F010(XSP050F010.Enum_ExeMode.CREATE_LTP_ATM, 1)
        owner.nextForm(frm2)
        pump()
        Assert.Equal("上部", ctl(Of TextBox)(frm2, "txt006XSP050F010").Text)
        frm2.F12KeyProc()
        Assert.Equal(frmBase.Enum_FormReturn.CANCEL, owner.Last.Key)
    End Sub
#End Region

End Class

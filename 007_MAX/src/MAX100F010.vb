' Reassigns records that reference one staff code to another staff code. The affected tables cover
' hospitalisation, handover, doctor, pathology, specimen, lending and management-item data, and
' the run can be limited by the admission and discharge dates of the linked MTI_HSP stay. UpdProc
' drives the run: ChkData validates the two staff combos, a confirmation follows, and UpdData then
' works inside one transaction. GetSQL fills two parallel arrays, statement text and table name,
' indexed by Enum_UPDID, first as SELECTs that gather affected PATIENT_NO values and then as
' UPDATEs. SetUpdPara binds the parameters the statements share, and values returned by
' chkStartStatus are excluded from every UPDATE.
Option Explicit On
Option Infer Off

Imports XCM.clsReports
Imports XCM.clsCaption
Imports System.Reflection
Imports XCM.clsComFnc
''' <summary>
''' 職員変更画面
''' </summary>
''' <remarks>
''' </remarks>
Public Class MAX100F010
    Inherits MAX.MAX000F010

    ''' <summary>
    ''' Only runs the designer initialisation. The combos, check boxes and date fields read by every
    ''' other method exist only after this call.
    ''' </summary>
    Sub New()
        InitializeComponent()
    End Sub

#Region "定数"
    ''' <summary>更新対象テーブル</summary>
    Private Enum Enum_UPDID As Integer
        ''' <summary>
        ''' Each member names one staff column in one table, and its value is the slot index GetSQL
        ''' uses in both the sql and tbl arrays. Numbering starts at 1, so slot 0 of those arrays
        ''' stays empty and UpdData's loop from 1 covers exactly the twenty members. The date
        ''' filters in GetSQL loop over all members by name. An added member therefore needs a
        ''' SELECT head, an UPDATE head, a WHERE tail in every branch and a tbl entry, or its slot
        ''' produces broken SQL.
        ''' </summary>
        UPDID_MTI_HSP = 1
        ''' <summary>
        ''' MTI_CH has two members. This one rewrites DOCTOR_CD and the next rewrites REG_PERSON_CD,
        ''' so one row holding the old code in both columns is changed by two separate statements.
        ''' </summary>
        UPDID_MTI_CH_1 = 2
        UPDID_MTI_CH_2 = 3
        UPDID_MTI_DOCTOR = 4
        UPDID_MTI_OPE_DOCTOR = 5
        UPDID_MTI_PATH = 6
        UPDID_MTI_INSPECT = 7
        ''' <summary>
        ''' MTI_LEND is updated four times, once per staff column (BORROWER_CD, TAKER_CD,
        ''' LENDCLERK_CD, BACKCLERK_CD). Each statement filters on its own column, so a row is
        ''' changed only in the columns that actually hold the old code.
        ''' </summary>
        UPDID_MTI_LEND_1 = 8
        UPDID_MTI_LEND_2 = 9
        UPDID_MTI_LEND_3 = 10
        UPDID_MTI_LEND_4 = 11
        UPDID_MTI_LENDITM_1 = 12
        UPDID_MTI_LENDITM_2 = 13
        ''' <summary>
        ''' Members from 14 on address LTI tables. With a date filter, GetSQL links these to MTI_HSP
        ''' through a DISTINCT PATIENT_NO subquery rather than a join on PATIENT_NO and
        ''' HSP_HISTORY_NO, so any matching stay of the patient qualifies the row.
        ''' </summary>
        UPDID_LTI_MNGITEMINFO_1 = 14
        UPDID_LTI_MNGITEMINFO_2 = 15
        UPDID_LTI_LENDINFO_1 = 16
        UPDID_LTI_LENDINFO_2 = 17
        UPDID_LTI_LENDINFO_3 = 18
        UPDID_LTI_LENDINFO_4 = 19
        ''' <summary>
        ''' The highest value, 20, equals the member count. An array ReDim'd to the member count
        ''' therefore has upper bound 20, and every member indexes it directly without an offset.
        ''' </summary>
        UPDID_LTI_LENDINFO_5 = 20
    End Enum

#End Region

#Region "変数"
    ''' <summary>共通クラス</summary>
    Dim cliSTAFF As XSP.clsStaff
    Dim cliXTM_STAFF As XSP.clsXTM_STAFF
#End Region

#Region "フォームロード/フォームクロース処理"
    ''' <summary>
    ''' フォームロード時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MAX100F010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both staff combos are filled from one staff list read on a short-lived connection. If
        ' the read or the binding throws, the error goes to ErrorProc and CancelProc is then
        ' invoked, so the form does not continue with combos that were never filled.
        log(XCM.clsSysMst.logLevel.logNML, "MAX100F010_Load", "職員変更画面＿初期設定 Start")
        'コンボデータセット
        Dim cli As XSP.clsComboCom = Nothing
        ' dt is declared outside the Try so the Finally block can dispose it whether or not
        ' getCombo succeeded. It is still Nothing there if getCombo throws before assigning it.
        Dim dt As DataTable = Nothing
        Try
            cli = New XSP.clsComboCom
            ' The connection lives only for the getCombo call. The Using block closes it before
            ' any control is touched, so a failure while binding cannot leave it open.
            Using db As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                dt = cli.getCombo(db, XSP.clsComboCom.Enum_ComboType.STAFF)
            End Using
            ' Each combo gets its own Copy of the table. In Windows Forms, two combos bound to the
            ' same DataTable share one currency position, so a choice in one would move the other.
            ' Separate copies also let the original dt be disposed in Finally without emptying
            ' either combo.
            cmb012MAX100F010.DataSource = dt.Copy()
            cmb012MAX100F010.setDropDownWidth()

            cmb016MAX100F010.DataSource = dt.Copy()
            cmb016MAX100F010.setDropDownWidth()
        Catch ex As Exception
            ErrorProc(ex, True)
            Me.CancelProc()
        Finally
            ' Only the original table is disposed here. The combos hold the copies made above and
            ' keep their rows.
            If dt IsNot Nothing Then
                dt.Dispose()
            End If
            dt = Nothing
            cli = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' フォームクロース時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MAX100F010_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing is delegated to the inherited FormClosingProc with False. Any exception it
        ' throws is shown through ErrorProc instead of escaping the event handler.
        log(XCM.clsSysMst.logLevel.logNML, "MAX100F010_FormClosing", "職員変更画面＿閉じる Start")
        Try
            'クローズ処理
            FormClosingProc(False)

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            ' The helper references are dropped in Finally, so they are released even when
            ' FormClosingProc throws.
            cliSTAFF = Nothing
            cliXTM_STAFF = Nothing
        End Try
    End Sub
#End Region

#Region "ボタンクリック処理"
    ''' <summary>
    ''' 現職員ボタンクリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn011MAX100F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn011MAX100F010.Click

        ' Opens the staff search form in search mode, tied to the current-staff combo cmb012 and
        ' its label lbl013, and passes that combo's DoctorFlg. ChkData later treats a code in
        ' cmb012 with an empty lbl013 as a code that does not exist, so this combo and label
        ' pairing is what that check relies on.
        log(XCM.clsSysMst.logLevel.logNML, "btn011MAX100F010_Click", "現職員ボタンクリック Start")

        ' A new clsStaff is created on every press and stored in cliSTAFF, replacing any earlier
        ' instance. The cursor is restored in Finally even when opening the search form fails.
        Try
            'カーソルをビジー状態にする
            Me.Cursor = Cursors.WaitCursor
            'フォーム設定
            cliSTAFF = New XSP.clsStaff
            'フォームオープン
            cliSTAFF.dspStaffForm(Me, cmb012MAX100F010.Name, lbl013MAX100F010.Name, XSP.clsStaff.Enum_DspMode.DSPMODE_SEARCH, cmb012MAX100F010.DoctorFlg)
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            'カーソルを元に戻す
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 変更後職員ボタンクリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn015MAX100F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn015MAX100F010.Click

        ' Same flow as the current-staff button, but tied to the new-staff combo cmb016 and label
        ' lbl017. SetUpdPara later binds cmb016's text as @STAFF_CD_AFT.
        log(XCM.clsSysMst.logLevel.logNML, "btn015MAX100F010_Click", "変更後職員ボタンクリック Start")

        Try
            'カーソルをビジー状態にする
            Me.Cursor = Cursors.WaitCursor
            'フォーム設定
            cliSTAFF = New XSP.clsStaff
            'フォームオープン
            cliSTAFF.dspStaffForm(Me, cmb016MAX100F010.Name, lbl017MAX100F010.Name, XSP.clsStaff.Enum_DspMode.DSPMODE_SEARCH, cmb016MAX100F010.DoctorFlg)
        Catch ex As Exception
            ' Errors are reported here rather than rethrown, so a failed search leaves the screen
            ' open and usable.
            ErrorProc(ex, True)
        Finally
            'カーソルを元に戻す
            Me.Cursor = Cursors.Default
        End Try
    End Sub


#End Region

#Region "実行処理"
    ''' <summary>
    ''' データの入力チェック
    ''' </summary>
    ''' <remarks>戻り値がtrueの場合、実行メソッドへ</remarks>
    Private Function ChkData() As Boolean
        ' Returns True only when ValidateChildren succeeds and no error was queued. Errors
        ' accumulate through addErrList rather than stopping at the first one, so several problems
        ' are shown together by nextErrForm. For example, both combos empty gives two E0016
        ' entries. If ValidateChildren fails, the function returns False without queueing anything
        ' or showing the error form.
        log(XCM.clsSysMst.logLevel.logNML, "ChkData", "入力チェック Start")
        ChkData = False
        Try
            ' ValidateChildren runs each child control's own validation first. A control that
            ' fails it skips every check below, and the function keeps its initial False.
            If ValidateChildren() Then
                '必須チェック
                '・現職員コード
                If String.IsNullOrEmpty(cmb012MAX100F010.Text) Then
                    ' E0016 is queued with the combo's name and caption, and checking continues
                    ' instead of returning. This lets an empty current code and an empty new code
                    ' be reported in one pass.
                    Call addErrList("E0016", cmb012MAX100F010.Name, "現職員コード", {"現職員コード", Nothing})
                End If
                '必須チェック
                '・変更後職員コード
                If String.IsNullOrEmpty(cmb016MAX100F010.Text) Then
                    Call addErrList("E0016", cmb016MAX100F010.Name, "変更後職員コード", {"変更後職員コード", Nothing})
                End If
                '存在チェック
                '・現職員コード
                If Not String.IsNullOrEmpty(cmb012MAX100F010.Text) AndAlso String.IsNullOrEmpty(lbl013MAX100F010.Text) Then
                    ' The existence check runs only for a non-empty code, so an empty combo gets
                    ' E0016 alone and never also E0015. A code that is present but has no name in
                    ' lbl013 is taken as unknown.
                    Call addErrList("E0015", cmb012MAX100F010.Name, "現職員コード", {"現職員コード", Nothing})
                End If
                '存在チェック
                '・変更後職員コード
                If Not String.IsNullOrEmpty(cmb016MAX100F010.Text) AndAlso String.IsNullOrEmpty(lbl017MAX100F010.Text) Then
                    ' The same not-found rule applies to the new-staff pair cmb016 and lbl017.
                    Call addErrList("E0015", cmb016MAX100F010.Name, "変更後職員コード", {"変更後職員コード", Nothing})
                End If
                '「現職員コード」と「変更後職員コード」が同一であればエラー。
                If Not String.IsNullOrEmpty(cmb012MAX100F010.Text) AndAlso Not String.IsNullOrEmpty(lbl013MAX100F010.Text) AndAlso Not String.IsNullOrEmpty(cmb016MAX100F010.Text) AndAlso Not String.IsNullOrEmpty(lbl017MAX100F010.Text) Then
                    ' The same-code comparison runs only when both codes are present and both
                    ' labels are filled, so it never adds to the E0016 or E0015 entries above. For
                    ' example, A1 in both combos with names shown queues E0031 against cmb012,
                    ' while A1 and A2 pass. Without this check the UPDATEs would rewrite each
                    ' column to the value it already holds.
                    If cmb012MAX100F010.Text = cmb016MAX100F010.Text Then
                        Call addErrList("E0031", cmb012MAX100F010.Name, "現職員コード", {"現職員コードと変更後職員コード", "同じ", Nothing})
                    End If
                End If
                'エラーがあればエラー画面を表示し、なければ、trueを戻り値にセット
                If Me.getErrCount > 0 Then
                    Call Me.nextErrForm()
                Else
                    ChkData = True
                End If
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' データの更新処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function UpdData() As Boolean
        ' Runs the whole change inside one transaction, in two passes over the same twenty
        ' statement slots. Pass 0 executes SELECTs to gather the distinct PATIENT_NO values the
        ' change would reach. Pass 1 hands them to chkStartStatus, then executes the UPDATEs with
        ' the returned values excluded. Returns False after a failed UPDATE (with rollback) or
        ' when errors are queued at the end, True otherwise. Exceptions are rethrown after the
        ' Finally block rolls back any transaction still open.
        log(XCM.clsSysMst.logLevel.logNML, "UpdData", "データ更新処理 Start")

        ' keyTableList is refilled for each SELECT, and keyTableList2 holds what chkStartStatus
        ' returns. notInList collects the union of patient numbers from all SELECTs, and
        ' keyTableString holds the exclusion clause shared by every UPDATE.
        Dim keyTableList As ArrayList = Nothing
        Dim keyTableList2 As ArrayList = Nothing
        Dim keyTableString As String = String.Empty
        Dim notInList As ArrayList = Nothing
        Try
            '更新件数を初期化する
            Dim intCnt As Integer = -1
            '更新SQLおよび更新対象テーブルを格納するための配列を初期化する
            Dim updSQL() As String = Nothing
            ' GetSQL reallocates both arrays on every call, so pass 1 receives fresh UPDATE texts
            ' instead of text appended to the SELECTs.
            Dim updTbl() As String = Nothing

            ' notInList is created once, before the transaction, and is not reset between passes.
            ' It is filled only during pass 0 and read once at the start of pass 1.
            notInList = New ArrayList
            Using db As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)

                '更新SQLおよびパラメータの設定
                Try
                    ' Everything from the first SELECT to the last UPDATE runs inside this one
                    ' transaction. The patient set gathered in pass 0 and the rows written in pass
                    ' 1 therefore belong to a single unit of work that commits or rolls back as a
                    ' whole.
                    db.ctlTran(XCM.clsDB.Enum_TranCtl.tranStart, False)


                    ' i = 0 is the collect pass and i = 1 the update pass. GetSQL learns which
                    ' through i = 0, and the table names it returns are identical in both passes.
                    For i As Integer = 0 To 1
                        '更新SQLおよび更新対象テーブルを設定する
                        GetSQL(updSQL, updTbl, i = 0)
                        '検索のみの場合はUPDを行わない
                        If i = 1 Then
                            ' Runs once, after every SELECT has finished, because it needs the
                            ' complete deduplicated notInList. The button name and the 処理中 text
                            ' are passed through as given. Whatever values come back go into a
                            ' PATIENT_NO NOT IN list applied to every UPDATE. If it returns
                            ' Nothing, no exclusion clause is built and keyTableString stays
                            ' empty.
                            keyTableList2 = Me.chkStartStatus(notInList.ToArray, btn005MAX000F010.Name, "処理中")
                            If Not (keyTableList2 Is Nothing) Then
                                ' Builds one NOT IN clause with a {0} placeholder for the table
                                ' name. firstFlg is always True, so the first test holds only for
                                ' j = 0 (opening the clause) and the second only for j > 0 (adding
                                ' a comma). For example, returned values P1 and O'K give " AND NOT
                                ' {0}.PATIENT_NO IN('P1','O''K')". With an empty list the loop
                                ' does not run and the string stays empty.
                                For j As Integer = 0 To keyTableList2.Count - 1
                                    Dim firstFlg As Boolean = True
                                    If firstFlg = (j = 0) Then
                                        keyTableString += " AND NOT {0}.PATIENT_NO IN("
                                    ElseIf firstFlg = (j > 0) Then
                                        keyTableString += ","
                                    End If
                                    ' Values are concatenated into the SQL text instead of bound
                                    ' as parameters. Doubling each single quote keeps a quote
                                    ' inside a value as part of the string literal.
                                    keyTableString += "'" + keyTableList2(j).ToString.Replace("'", "''") + "'"
                                    ' 最終
                                    If j = keyTableList2.Count - 1 Then
                                        keyTableString += ")"
                                    End If
                                Next

                            End If
                        End If
                        ' Starts at 1 because slot 0 is never filled. With twenty members
                        ' updSQL.Length is 21, so intRepeat runs from 1 to 20. String.Format puts
                        ' the slot's own table name into keyTableString's {0}. In pass 0 the
                        ' string is still empty, so the SELECTs run without a patient filter. In
                        ' pass 1, slot 14 gets AND NOT LTI_MNGITEMINFO.PATIENT_NO IN(...), naming
                        ' the base table rather than the MTI_HSP subquery alias.
                        For intRepeat As Integer = 1 To updSQL.Length - 1
                            '更新SQL実施
                            db.setSQL(updSQL(intRepeat) & String.Format(keyTableString, updTbl(intRepeat)), False)
                            ' Parameters are bound after every setSQL, in both passes, because
                            ' each statement text is set anew. The same set of values is bound for
                            ' the SELECTs and the UPDATEs.
                            SetUpdPara(db)
                            '検索キーの洗い出し,検索のみの場合はUPDを行わない
                            If i = 0 Then
                                ' A new ArrayList replaces the old one before each SELECT, so rows
                                ' from the previous slot are not iterated a second time.
                                If Not (keyTableList Is Nothing) Then
                                    keyTableList = Nothing
                                End If
                                If keyTableList Is Nothing Then
                                    keyTableList = New ArrayList
                                End If
                                ' execQuery fills keyTableList with datMAX100F010_PATIENT_NO rows,
                                ' which the loop below reads through PATIENT_NO.
                                db.execQuery(GetType(datMAX100F010_PATIENT_NO), keyTableList, True)
                                For Each row As datMAX100F010_PATIENT_NO In keyTableList
                                    '重複排除
                                    If notInList.IndexOf(row.PATIENT_NO) = -1 Then
                                        notInList.Add(row.PATIENT_NO)
                                    End If
                                Next
                                ' Continue For skips execNonQuery, so nothing is written during
                                ' pass 0.
                                Continue For
                            End If

                            ' A result of 0 is not treated as failure, so a slot with no matching
                            ' rows just moves on to the next one. Only -1 aborts the run.
                            intCnt = db.execNonQuery(False)       '失敗は-1を返す
                            If intCnt = -1 Then
                                ' The rollback discards every UPDATE already run in this pass,
                                ' including earlier slots, before False is returned. No partial
                                ' reassignment is kept.
                                Call db.ctlTran(XCM.clsDB.Enum_TranCtl.tranRollBack, False)
                                Return False
                            End If
                        Next
                    Next
                    ' The commit happens before the error count is checked. Updates already made
                    ' for non-excluded patients are kept even when False is returned below.
                    db.ctlTran(XCM.clsDB.Enum_TranCtl.tranCom, False)

                    ' エラーが0件の場合 True　/ 1件以上の場合、「条件エラーがありました」メッセージを表示（排他、期間外、同時実行中）
                    If Me.getErrCount > 0 Then
                        ' The error form is opened with CST_RUNPROC_NAME. When it returns, rcvData
                        ' recognises that value and shows the completion message, because UpdProc
                        ' shows its own message and clears the inputs only when this function
                        ' returns True.
                        Me.nextErrForm(CST_RUNPROC_NAME)
                        Return False
                    Else
                        ' True is returned only after a commit with no queued errors. UpdProc then
                        ' clears the inputs and shows the completion message.
                        Return True
                    End If

                Catch ex As Exception
                    ' Both handlers rethrow unchanged, so the exception reaches UpdProc's caller
                    ' after the cleanup in the inner Finally.
                    Throw
                Finally
                    ' Reached on every exit path, including Return and exceptions. A transaction
                    ' still open at this point, for example after an exception inside SetUpdPara
                    ' or execQuery, is rolled back.
                    If db.statTran() Then
                        db.ctlTran(XCM.clsDB.Enum_TranCtl.tranRollBack, False)
                    End If
                End Try
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 更新内容・更新対象テーブルの設定処理
    ''' </summary>
    ''' <param name="sql">更新SQL格納先配列</param>
    ''' <param name="tbl">更新対象テーブル格納先配列</param>
    Private Sub GetSQL(ByRef sql() As String, ByRef tbl() As String, ByVal chkFlg As Boolean)
        ' Builds statement text and table names into two arrays indexed by Enum_UPDID. chkFlg True
        ' produces SELECT DISTINCT PATIENT_NO heads, and False produces UPDATE ... SET heads. The
        ' same filtering tail is then appended in both cases. Only the UPDATE branch writes the
        ' FROM table again, because each SELECT head already ends with FROM. The tail depends on
        ' the two check boxes: with either one checked, rows are tied to MTI_HSP and date
        ' conditions are added. With neither checked, only the staff-code WHERE is appended.
        log(XCM.clsSysMst.logLevel.logNML, "GetSQL", "SQL文作成 Start")
        ' The upper bound is the member count, giving 21 slots (0 to 20) for twenty members. ReDim
        ' without Preserve discards whatever the caller passed in, which is why UpdData's pass 1
        ' starts clean.
        ReDim sql(System.Enum.GetNames(GetType(Enum_UPDID)).Length)
        ' tbl gets the same 21 slots, so every sql index has a matching table name.
        ReDim tbl(System.Enum.GetNames(GetType(Enum_UPDID)).Length)
        Try
            If chkFlg Then
                '入院情報
                sql(Enum_UPDID.UPDID_MTI_HSP) = " SELECT DISTINCT MTI_HSP.PATIENT_NO " & _
                                                " FROM MTI_HSP"
                '伝達表
                sql(Enum_UPDID.UPDID_MTI_CH_1) = " SELECT DISTINCT MTI_CH.PATIENT_NO " & _
                                                 " FROM MTI_CH"
                ' Both MTI_CH SELECTs return the same column. They differ only in the WHERE part
                ' appended later, which filters on DOCTOR_CD for one and REG_PERSON_CD for the
                ' other.
                sql(Enum_UPDID.UPDID_MTI_CH_2) = " SELECT DISTINCT MTI_CH.PATIENT_NO " & _
                                                 " FROM MTI_CH"
                '医師情報
                sql(Enum_UPDID.UPDID_MTI_DOCTOR) = " SELECT DISTINCT MTI_DOCTOR.PATIENT_NO " & _
                                                   " FROM MTI_DOCTOR"
                sql(Enum_UPDID.UPDID_MTI_OPE_DOCTOR) = " SELECT DISTINCT MTI_OPE_DOCTOR.PATIENT_NO " & _
                                                       " FROM MTI_OPE_DOCTOR"
                '病理
                sql(Enum_UPDID.UPDID_MTI_PATH) = " SELECT DISTINCT MTI_PATH.PATIENT_NO " & _
                                                 " FROM MTI_PATH"
                '検体
                sql(Enum_UPDID.UPDID_MTI_INSPECT) = " SELECT DISTINCT MTI_INSPECT.PATIENT_NO " & _
                                                    " FROM MTI_INSPECT"

                '医学保管 貸出情報 借受確認書＿借受人
                sql(Enum_UPDID.UPDID_MTI_LEND_1) = " SELECT DISTINCT MTI_LEND.PATIENT_NO " & _
                                                   " FROM MTI_LEND"
                '医学保管 貸出情報 受診者本人分
                sql(Enum_UPDID.UPDID_MTI_LEND_2) = " SELECT DISTINCT MTI_LEND.PATIENT_NO " & _
                                                   " FROM MTI_LEND"
                '医学保管 貸出情報 貸出担当者
                sql(Enum_UPDID.UPDID_MTI_LEND_3) = " SELECT DISTINCT MTI_LEND.PATIENT_NO " & _
                                                   " FROM MTI_LEND"
                '医学保管 貸出情報 返却担当者
                sql(Enum_UPDID.UPDID_MTI_LEND_4) = " SELECT DISTINCT MTI_LEND.PATIENT_NO " & _
                                                   " FROM MTI_LEND"
                '原本確認者
                sql(Enum_UPDID.UPDID_MTI_LENDITM_1) = " SELECT DISTINCT MTI_LENDITM.PATIENT_NO " & _
                                                      " FROM MTI_LENDITM"
                '医学保管 看護記録表_作成者番号
                sql(Enum_UPDID.UPDID_MTI_LENDITM_2) = " SELECT DISTINCT MTI_LENDITM.PATIENT_NO " & _
                                                      " FROM MTI_LENDITM"
                '管理項目情報_医師
                sql(Enum_UPDID.UPDID_LTI_MNGITEMINFO_1) = " SELECT DISTINCT LTI_MNGITEMINFO.PATIENT_NO " & _
                                                          " FROM LTI_MNGITEMINFO"
                '管理項目情報_受診者本人分
                sql(Enum_UPDID.UPDID_LTI_MNGITEMINFO_2) = " SELECT DISTINCT LTI_MNGITEMINFO.PATIENT_NO " & _
                                                          " FROM LTI_MNGITEMINFO"
                '貸出情報 借受人
                sql(Enum_UPDID.UPDID_LTI_LENDINFO_1) = " SELECT DISTINCT LTI_LENDINFO.PATIENT_NO " & _
                                                       " FROM LTI_LENDINFO"
                '貸出情報 受取人
                sql(Enum_UPDID.UPDID_LTI_LENDINFO_2) = " SELECT DISTINCT LTI_LENDINFO.PATIENT_NO " & _
                                                       " FROM LTI_LENDINFO"
                '貸出情報 貸出担当者
                sql(Enum_UPDID.UPDID_LTI_LENDINFO_3) = " SELECT DISTINCT LTI_LENDINFO.PATIENT_NO " & _
                                                       " FROM LTI_LENDINFO"
                '貸出情報 返却者
                sql(Enum_UPDID.UPDID_LTI_LENDINFO_4) = " SELECT DISTINCT LTI_LENDINFO.PATIENT_NO " & _
                                                       " FROM LTI_LENDINFO"
                '貸出情報 返却担当者
                sql(Enum_UPDID.UPDID_LTI_LENDINFO_5) = " SELECT DISTINCT LTI_LENDINFO.PATIENT_NO " & _
                                                       " FROM LTI_LENDINFO"
            Else
                '入院情報
                sql(Enum_UPDID.UPDID_MTI_HSP) = " UPDATE MTI_HSP " & _
                                                "   SET " & _
                                                "     DOCTOR_CD = @STAFF_CD_AFT, " & _
                                                "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    LASTUPD_DT = @LASTUPD_DT"
                '伝達表
                sql(Enum_UPDID.UPDID_MTI_CH_1) = " UPDATE MTI_CH " & _
                                                 "   SET " & _
                                                 "       DOCTOR_CD = @STAFF_CD_AFT, " & _
                                                 "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    LASTUPD_DT = @LASTUPD_DT"
                ' REG_PERSON_CD has its own statement, so the registrant is moved even on rows
                ' whose DOCTOR_CD holds a different code. Every UPDATE head also stamps
                ' LASTUPDUSER_CD and LASTUPD_DT from the parameters bound in SetUpdPara.
                sql(Enum_UPDID.UPDID_MTI_CH_2) = " UPDATE MTI_CH " & _
                                                 "   SET " & _
                                                 "       REG_PERSON_CD = @STAFF_CD_AFT, " & _
                                                 "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    LASTUPD_DT = @LASTUPD_DT"
                '医師情報
                sql(Enum_UPDID.UPDID_MTI_DOCTOR) = " UPDATE MTI_DOCTOR " & _
                                                   "   SET " & _
                                                   "       DOCTOR_CD = @STAFF_CD_AFT, " & _
                                                   "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    LASTUPD_DT = @LASTUPD_DT"
                sql(Enum_UPDID.UPDID_MTI_OPE_DOCTOR) = " UPDATE MTI_OPE_DOCTOR " & _
                                                       "   SET " & _
                                                       "       DOCTOR_CD = @STAFF_CD_AFT, " & _
                                                       "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    LASTUPD_DT = @LASTUPD_DT"
                '病理
                sql(Enum_UPDID.UPDID_MTI_PATH) = " UPDATE MTI_PATH " & _
                                                 "   SET " & _
                                                 "       DOCTOR_CD = @STAFF_CD_AFT, " & _
                                                 "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    LASTUPD_DT = @LASTUPD_DT"
                '検体
                sql(Enum_UPDID.UPDID_MTI_INSPECT) = " UPDATE MTI_INSPECT " & _
                                                    "   SET " & _
                                                    "       DOCTOR001_CD = CASE WHEN DOCTOR001_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR001_CD END, " & _
                                                    "       DOCTOR002_CD = CASE WHEN DOCTOR002_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR002_CD END, " & _
                                                    "       DOCTOR003_CD = CASE WHEN DOCTOR003_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR003_CD END, " & _
                                                    "       DOCTOR004_CD = CASE WHEN DOCTOR004_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR004_CD END, " & _
                                                    "       DOCTOR005_CD = CASE WHEN DOCTOR005_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR005_CD END, " & _
                                                    "       DOCTOR006_CD = CASE WHEN DOCTOR006_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR006_CD END, " & _
                                                    "       DOCTOR007_CD = CASE WHEN DOCTOR007_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR007_CD END, " & _
                                                    "       DOCTOR008_CD = CASE WHEN DOCTOR008_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR008_CD END, " & _
                                                    "       DOCTOR009_CD = CASE WHEN DOCTOR009_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR009_CD END, " & _
                                                    "       DOCTOR010_CD = CASE WHEN DOCTOR010_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR010_CD END, " & _
                                                    "       DOCTOR011_CD = CASE WHEN DOCTOR011_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR011_CD END, " & _
                                                    "       DOCTOR012_CD = CASE WHEN DOCTOR012_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR012_CD END, " & _
                                                    "       DOCTOR013_CD = CASE WHEN DOCTOR013_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR013_CD END, " & _
                                                    "       DOCTOR014_CD = CASE WHEN DOCTOR014_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR014_CD END, " & _
                                                    "       DOCTOR015_CD = CASE WHEN DOCTOR015_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR015_CD END, " & _
                                                    "       DOCTOR016_CD = CASE WHEN DOCTOR016_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR016_CD END, " & _
                                                    "       DOCTOR017_CD = CASE WHEN DOCTOR017_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR017_CD END, " & _
                                                    "       DOCTOR018_CD = CASE WHEN DOCTOR018_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR018_CD END, " & _
                                                    "       DOCTOR019_CD = CASE WHEN DOCTOR019_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR019_CD END, " & _
                                                    "       DOCTOR020_CD = CASE WHEN DOCTOR020_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR020_CD END, " & _
                                                    "       DOCTOR021_CD = CASE WHEN DOCTOR021_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR021_CD END, " & _
                                                    "       DOCTOR022_CD = CASE WHEN DOCTOR022_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR022_CD END, " & _
                                                    "       DOCTOR023_CD = CASE WHEN DOCTOR023_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR023_CD END, " & _
                                                    "       DOCTOR024_CD = CASE WHEN DOCTOR024_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR024_CD END, " & _
                                                    "       DOCTOR025_CD = CASE WHEN DOCTOR025_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR025_CD END, " & _
                                                    "       DOCTOR026_CD = CASE WHEN DOCTOR026_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR026_CD END, " & _
                                                    "       DOCTOR027_CD = CASE WHEN DOCTOR027_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR027_CD END, " & _
                                                    "       DOCTOR028_CD = CASE WHEN DOCTOR028_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR028_CD END, " & _
                                                    "       DOCTOR029_CD = CASE WHEN DOCTOR029_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR029_CD END, " & _
                                                    "       DOCTOR030_CD = CASE WHEN DOCTOR030_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR030_CD END, " & _
                                                    "       DOCTOR031_CD = CASE WHEN DOCTOR031_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR031_CD END, " & _
                                                    "       DOCTOR032_CD = CASE WHEN DOCTOR032_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR032_CD END, " & _
                                                    "       DOCTOR033_CD = CASE WHEN DOCTOR033_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR033_CD END, " & _
                                                    "       DOCTOR034_CD = CASE WHEN DOCTOR034_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR034_CD END, " & _
                                                    "       DOCTOR035_CD = CASE WHEN DOCTOR035_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR035_CD END, " & _
                                                    "       DOCTOR036_CD = CASE WHEN DOCTOR036_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR036_CD END, " & _
                                                    "       DOCTOR037_CD = CASE WHEN DOCTOR037_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR037_CD END, " & _
                                                    "       DOCTOR038_CD = CASE WHEN DOCTOR038_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR038_CD END, " & _
                                                    "       DOCTOR039_CD = CASE WHEN DOCTOR039_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR039_CD END, " & _
                                                    "       DOCTOR040_CD = CASE WHEN DOCTOR040_CD = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE DOCTOR040_CD END, " & _
                                                    "       AUDITOR_CD   = CASE WHEN AUDITOR_CD   = @STAFF_CD_BFR " & _
                                                    "                          THEN @STAFF_CD_AFT " & _
                                                    "                          ELSE AUDITOR_CD   END, " & _
                                                    "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    LASTUPD_DT = @LASTUPD_DT"
                '医学保管 貸出情報 借受確認書＿借受人
                sql(Enum_UPDID.UPDID_MTI_LEND_1) = " UPDATE MTI_LEND " & _
                                                   "   SET " & _
                                                   "       BORROWER_CD = @STAFF_CD_AFT, " & _
                                                   "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    LASTUPD_DT = @LASTUPD_DT"
                '医学保管 貸出情報 受診者本人分
                sql(Enum_UPDID.UPDID_MTI_LEND_2) = " UPDATE MTI_LEND " & _
                                                   "   SET " & _
                                                   "       TAKER_CD = @STAFF_CD_AFT, " & _
                                                   "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    LASTUPD_DT = @LASTUPD_DT"
                '医学保管 貸出情報 貸出担当者
                sql(Enum_UPDID.UPDID_MTI_LEND_3) = " UPDATE MTI_LEND " & _
                                                   "   SET " & _
                                                   "       LENDCLERK_CD = @STAFF_CD_AFT, " & _
                                                   "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    LASTUPD_DT = @LASTUPD_DT"
                '医学保管 貸出情報 返却担当者
                sql(Enum_UPDID.UPDID_MTI_LEND_4) = " UPDATE MTI_LEND " & _
                                                   "   SET " & _
                                                   "       BACKCLERK_CD = @STAFF_CD_AFT, " & _
                                                   "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    LASTUPD_DT = @LASTUPD_DT"
                '原本確認者
                sql(Enum_UPDID.UPDID_MTI_LENDITM_1) = " UPDATE MTI_LENDITM " & _
                                                      "   SET " & _
                                                      "       RECORD_RECIPIENT_CD = @STAFF_CD_AFT, " & _
                                                      "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    LASTUPD_DT = @LASTUPD_DT"
                '医学保管 看護記録表_作成者番号
                sql(Enum_UPDID.UPDID_MTI_LENDITM_2) = " UPDATE MTI_LENDITM " & _
                                                      "   SET " & _
                                                      "       SUMMARY_MAKER_CD = @STAFF_CD_AFT, " & _
                                                      "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    LASTUPD_DT = @LASTUPD_DT"
                '管理項目情報_医師
                sql(Enum_UPDID.UPDID_LTI_MNGITEMINFO_1) = " UPDATE LTI_MNGITEMINFO " & _
                                                          "   SET " & _
                                                          "       DOCTOR_CD = @STAFF_CD_AFT, " & _
                                                          "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    LASTUPD_DT = @LASTUPD_DT"
                '管理項目情報_受診者本人分
                sql(Enum_UPDID.UPDID_LTI_MNGITEMINFO_2) = " UPDATE LTI_MNGITEMINFO " & _
                                                          "   SET " & _
                                                          "       RECIPIENT_CD = @STAFF_CD_AFT, " & _
                                                          "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    LASTUPD_DT = @LASTUPD_DT"
                '貸出情報 借受人
                sql(Enum_UPDID.UPDID_LTI_LENDINFO_1) = " UPDATE LTI_LENDINFO " & _
                                                       "   SET " & _
                                                       "       BORROWER_CD = @STAFF_CD_AFT, " & _
                                                       "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    LASTUPD_DT = @LASTUPD_DT"
                '貸出情報 受取人
                sql(Enum_UPDID.UPDID_LTI_LENDINFO_2) = " UPDATE LTI_LENDINFO " & _
                                                       "   SET " & _
                                                       "       TAKER_CD = @STAFF_CD_AFT, " & _
                                                       "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    LASTUPD_DT = @LASTUPD_DT"
                '貸出情報 貸出担当者
                sql(Enum_UPDID.UPDID_LTI_LENDINFO_3) = " UPDATE LTI_LENDINFO " & _
                                                       "   SET " & _
                                                       "       LENDCLERK_CD = @STAFF_CD_AFT, " & _
                                                       "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    LASTUPD_DT = @LASTUPD_DT"
                '貸出情報 返却者
                sql(Enum_UPDID.UPDID_LTI_LENDINFO_4) = " UPDATE LTI_LENDINFO " & _
                                                       "   SET " & _
                                                       "       PERSONOFBACK_CD = @STAFF_CD_AFT, " & _
                                                       "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    LASTUPD_DT = @LASTUPD_DT"
                '貸出情報 返却担当者
                sql(Enum_UPDID.UPDID_LTI_LENDINFO_5) = " UPDATE LTI_LENDINFO " & _
                                                       "   SET " & _
                                                       "       BACKCLERK_CD = @STAFF_CD_AFT, " & _
                                                       "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    LASTUPD_DT = @LASTUPD_DT"
            End If

            '更新対象テーブルをセット
            tbl(Enum_UPDID.UPDID_MTI_HSP) = "MTI_HSP"
            ' Table names are set identically in both passes. UpdData places them into the {0} of
            ' the exclusion clause, so each must be the table the statement reads or updates,
            ' never MTI_HSP or the subquery alias.
            tbl(Enum_UPDID.UPDID_MTI_CH_1) = "MTI_CH"
            tbl(Enum_UPDID.UPDID_MTI_CH_2) = "MTI_CH"
            tbl(Enum_UPDID.UPDID_MTI_DOCTOR) = "MTI_DOCTOR"
            tbl(Enum_UPDID.UPDID_MTI_OPE_DOCTOR) = "MTI_OPE_DOCTOR"
            tbl(Enum_UPDID.UPDID_MTI_PATH) = "MTI_PATH"
            tbl(Enum_UPDID.UPDID_MTI_INSPECT) = "MTI_INSPECT"
            tbl(Enum_UPDID.UPDID_MTI_LEND_1) = "MTI_LEND"
            tbl(Enum_UPDID.UPDID_MTI_LEND_2) = "MTI_LEND"
            tbl(Enum_UPDID.UPDID_MTI_LEND_3) = "MTI_LEND"
            tbl(Enum_UPDID.UPDID_MTI_LEND_4) = "MTI_LEND"
            tbl(Enum_UPDID.UPDID_MTI_LENDITM_1) = "MTI_LENDITM"
            tbl(Enum_UPDID.UPDID_MTI_LENDITM_2) = "MTI_LENDITM"
            tbl(Enum_UPDID.UPDID_LTI_MNGITEMINFO_1) = "LTI_MNGITEMINFO"
            tbl(Enum_UPDID.UPDID_LTI_MNGITEMINFO_2) = "LTI_MNGITEMINFO"
            tbl(Enum_UPDID.UPDID_LTI_LENDINFO_1) = "LTI_LENDINFO"
            tbl(Enum_UPDID.UPDID_LTI_LENDINFO_2) = "LTI_LENDINFO"
            tbl(Enum_UPDID.UPDID_LTI_LENDINFO_3) = "LTI_LENDINFO"
            tbl(Enum_UPDID.UPDID_LTI_LENDINFO_4) = "LTI_LENDINFO"
            tbl(Enum_UPDID.UPDID_LTI_LENDINFO_5) = "LTI_LENDINFO"


            ' MTI_HSP always gets a plain WHERE, outside the check-box branches, because the date
            ' columns live on MTI_HSP itself. When a check box is on, the date conditions below
            ' are appended to this WHERE directly, with no join.
            sql(Enum_UPDID.UPDID_MTI_HSP) &= " WHERE MTI_HSP.DOCTOR_CD = @STAFF_CD_BFR"

            ' Checking either box switches every slot except MTI_HSP to a form that references
            ' MTI_HSP, so the admission and discharge dates can filter them. With both boxes off,
            ' the Else branch adds only the staff-code condition.
            If chk003MAX100F010.Checked OrElse chk007MAX100F010.Checked Then

                ' The two branches differ only in whether the FROM table is written out. The
                ' SELECT heads already end with FROM, while the UPDATE heads need FROM table INNER
                ' JOIN to form the UPDATE ... SET ... FROM ... JOIN statement.
                If chkFlg Then
                    '伝達表
                    sql(Enum_UPDID.UPDID_MTI_CH_1) &= "     INNER JOIN MTI_HSP ON" &
                                                      "          MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO" &
                                                      "          AND MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                                                      " WHERE " &
                                                      "    MTI_CH.DOCTOR_CD = @STAFF_CD_BFR"
                    ' MTI tables join on both PATIENT_NO and HSP_HISTORY_NO, so the date filter
                    ' applies per stay. A row changes only if its own hospitalisation matches the
                    ' date range, not merely some other stay of the same patient.
                    sql(Enum_UPDID.UPDID_MTI_CH_2) &= "     INNER JOIN MTI_HSP ON" &
                                                      "          MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO" &
                                                      "          AND MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                                                      " WHERE " &
                                                      "    MTI_CH.REG_PERSON_CD = @STAFF_CD_BFR"
                    '医師情報
                    sql(Enum_UPDID.UPDID_MTI_DOCTOR) &= "     INNER JOIN MTI_HSP ON" &
                                                        "          MTI_DOCTOR.PATIENT_NO = MTI_HSP.PATIENT_NO" &
                                                        "          AND MTI_DOCTOR.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                                                        " WHERE " &
                                                        "    MTI_DOCTOR.DOCTOR_CD = @STAFF_CD_BFR"
                    sql(Enum_UPDID.UPDID_MTI_OPE_DOCTOR) &= "     INNER JOIN MTI_HSP ON" &
                                                            "          MTI_OPE_DOCTOR.PATIENT_NO = MTI_HSP.PATIENT_NO" &
                                                            "          AND MTI_OPE_DOCTOR.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                                                            " WHERE " &
                                                            "    MTI_OPE_DOCTOR.DOCTOR_CD = @STAFF_CD_BFR"
                    '病理
                    sql(Enum_UPDID.UPDID_MTI_PATH) &= "     INNER JOIN MTI_HSP ON" &
                                                      "          MTI_PATH.PATIENT_NO = MTI_HSP.PATIENT_NO" &
                                                      "          AND MTI_PATH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                                                      " WHERE " &
                                                      "    MTI_PATH.DOCTOR_CD = @STAFF_CD_BFR"
                    '検体
                    sql(Enum_UPDID.UPDID_MTI_INSPECT) &= "     INNER JOIN MTI_HSP ON" &
                                                         "          MTI_INSPECT.PATIENT_NO = MTI_HSP.PATIENT_NO" &
                                                         "          AND MTI_INSPECT.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                                                         " WHERE " &
                                                         "(MTI_INSPECT.DOCTOR001_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR002_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR003_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR004_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR005_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR006_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR007_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR008_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR009_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR010_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR011_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR012_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR013_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR014_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR015_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR016_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR017_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR018_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR019_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR020_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR021_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR022_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR023_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR024_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR025_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR026_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR027_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR028_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR029_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR030_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR031_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR032_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR033_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR034_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR035_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR036_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR037_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR038_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR039_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR040_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.AUDITOR_CD   = @STAFF_CD_BFR) "
                    '医学保管 貸出情報 借受確認書＿借受人
                    sql(Enum_UPDID.UPDID_MTI_LEND_1) &= "     INNER JOIN MTI_HSP ON" &
                                                        "          MTI_LEND.PATIENT_NO = MTI_HSP.PATIENT_NO" &
                                                        "          AND MTI_LEND.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                                                        " WHERE " &
                                                        "    MTI_LEND.BORROWER_CD = @STAFF_CD_BFR"
                    '医学保管 貸出情報 受診者本人分
                    sql(Enum_UPDID.UPDID_MTI_LEND_2) &= "     INNER JOIN MTI_HSP ON" &
                                                        "          MTI_LEND.PATIENT_NO = MTI_HSP.PATIENT_NO" &
                                                        "          AND MTI_LEND.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                                                        " WHERE " &
                                                        "    MTI_LEND.TAKER_CD = @STAFF_CD_BFR"
                    '医学保管 貸出情報 貸出担当者
                    sql(Enum_UPDID.UPDID_MTI_LEND_3) &= "     INNER JOIN MTI_HSP ON" &
                                                        "          MTI_LEND.PATIENT_NO = MTI_HSP.PATIENT_NO" &
                                                        "          AND MTI_LEND.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                                                        " WHERE " &
                                                        "    MTI_LEND.LENDCLERK_CD = @STAFF_CD_BFR"
                    '医学保管 貸出情報 返却担当者
                    sql(Enum_UPDID.UPDID_MTI_LEND_4) &= "     INNER JOIN MTI_HSP ON" &
                                                        "          MTI_LEND.PATIENT_NO = MTI_HSP.PATIENT_NO" &
                                                        "          AND MTI_LEND.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                                                        " WHERE " &
                                                        "    MTI_LEND.BACKCLERK_CD = @STAFF_CD_BFR"
                    '原本確認者
                    sql(Enum_UPDID.UPDID_MTI_LENDITM_1) &= "     INNER JOIN MTI_HSP ON" &
                                                           "          MTI_LENDITM.PATIENT_NO = MTI_HSP.PATIENT_NO" &
                                                           "          AND MTI_LENDITM.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                                                           " WHERE " &
                                                           "    MTI_LENDITM.RECORD_RECIPIENT_CD = @STAFF_CD_BFR"
                    '医学保管 看護記録表_作成者番号
                    sql(Enum_UPDID.UPDID_MTI_LENDITM_2) &= "     INNER JOIN MTI_HSP ON" &
                                                           "          MTI_LENDITM.PATIENT_NO = MTI_HSP.PATIENT_NO" &
                                                           "          AND MTI_LENDITM.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                                                           " WHERE " &
                                                           "    MTI_LENDITM.SUMMARY_MAKER_CD = @STAFF_CD_BFR"
                    '管理項目情報_医師
                    sql(Enum_UPDID.UPDID_LTI_MNGITEMINFO_1) &= "     INNER JOIN " &
                                                               "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " &
                                                               "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
                    '管理項目情報_受診者本人分
                    sql(Enum_UPDID.UPDID_LTI_MNGITEMINFO_2) &= "     INNER JOIN " &
                                                               "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " &
                                                               "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
                    '貸出情報 借受人
                    sql(Enum_UPDID.UPDID_LTI_LENDINFO_1) &= "     INNER JOIN " &
                                                            "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " &
                                                            "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
                    '貸出情報 受取人
                    sql(Enum_UPDID.UPDID_LTI_LENDINFO_2) &= "     INNER JOIN " &
                                                            "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " &
                                                            "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
                    '貸出情報 貸出担当者
                    sql(Enum_UPDID.UPDID_LTI_LENDINFO_3) &= "     INNER JOIN " &
                                                            "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " &
                                                            "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
                    '貸出情報 返却者
                    sql(Enum_UPDID.UPDID_LTI_LENDINFO_4) &= "     INNER JOIN " &
                                                            "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " &
                                                            "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
                    '貸出情報 返却担当者
                    sql(Enum_UPDID.UPDID_LTI_LENDINFO_5) &= "     INNER JOIN " &
                                                            "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " &
                                                            "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
                Else
                    '伝達表
                    sql(Enum_UPDID.UPDID_MTI_CH_1) &= " FROM MTI_CH " &
                                                      "     INNER JOIN MTI_HSP ON" &
                                                      "          MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO" &
                                                      "          AND MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                                                      " WHERE " &
                                                      "    MTI_CH.DOCTOR_CD = @STAFF_CD_BFR"
                    ' Mirrors the SELECT branch, but repeats FROM MTI_CH after the SET list,
                    ' because the UPDATE head names the table without a FROM.
                    sql(Enum_UPDID.UPDID_MTI_CH_2) &= " FROM MTI_CH " &
                                                      "     INNER JOIN MTI_HSP ON" &
                                                      "          MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO" &
                                                      "          AND MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                                                      " WHERE " &
                                                      "    MTI_CH.REG_PERSON_CD = @STAFF_CD_BFR"
                    '医師情報
                    sql(Enum_UPDID.UPDID_MTI_DOCTOR) &= " FROM MTI_DOCTOR " &
                                                        "     INNER JOIN MTI_HSP ON" &
                                                        "          MTI_DOCTOR.PATIENT_NO = MTI_HSP.PATIENT_NO" &
                                                        "          AND MTI_DOCTOR.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                                                        " WHERE " &
                                                        "    MTI_DOCTOR.DOCTOR_CD = @STAFF_CD_BFR"
                    sql(Enum_UPDID.UPDID_MTI_OPE_DOCTOR) &= " FROM MTI_OPE_DOCTOR " &
                                                            "     INNER JOIN MTI_HSP ON" &
                                                            "          MTI_OPE_DOCTOR.PATIENT_NO = MTI_HSP.PATIENT_NO" &
                                                            "          AND MTI_OPE_DOCTOR.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                                                            " WHERE " &
                                                            "    MTI_OPE_DOCTOR.DOCTOR_CD = @STAFF_CD_BFR"
                    '病理
                    sql(Enum_UPDID.UPDID_MTI_PATH) &= " FROM MTI_PATH " &
                                                      "     INNER JOIN MTI_HSP ON" &
                                                      "          MTI_PATH.PATIENT_NO = MTI_HSP.PATIENT_NO" &
                                                      "          AND MTI_PATH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                                                      " WHERE " &
                                                      "    MTI_PATH.DOCTOR_CD = @STAFF_CD_BFR"
                    '検体
                    sql(Enum_UPDID.UPDID_MTI_INSPECT) &= " FROM MTI_INSPECT " &
                                                         "     INNER JOIN MTI_HSP ON" &
                                                         "          MTI_INSPECT.PATIENT_NO = MTI_HSP.PATIENT_NO" &
                                                         "          AND MTI_INSPECT.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                                                         " WHERE " &
                                                         "(MTI_INSPECT.DOCTOR001_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR002_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR003_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR004_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR005_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR006_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR007_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR008_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR009_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR010_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR011_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR012_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR013_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR014_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR015_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR016_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR017_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR018_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR019_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR020_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR021_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR022_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR023_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR024_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR025_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR026_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR027_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR028_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR029_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR030_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR031_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR032_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR033_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR034_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR035_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR036_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR037_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR038_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR039_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.DOCTOR040_CD = @STAFF_CD_BFR   " &
                                                         " OR MTI_INSPECT.AUDITOR_CD   = @STAFF_CD_BFR) "
                    '医学保管 貸出情報 借受確認書＿借受人
                    sql(Enum_UPDID.UPDID_MTI_LEND_1) &= " FROM MTI_LEND " &
                                                        "     INNER JOIN MTI_HSP ON" &
                                                        "          MTI_LEND.PATIENT_NO = MTI_HSP.PATIENT_NO" &
                                                        "          AND MTI_LEND.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                                                        " WHERE " &
                                                        "    MTI_LEND.BORROWER_CD = @STAFF_CD_BFR"
                    '医学保管 貸出情報 受診者本人分
                    sql(Enum_UPDID.UPDID_MTI_LEND_2) &= " FROM MTI_LEND " &
                                                        "     INNER JOIN MTI_HSP ON" &
                                                        "          MTI_LEND.PATIENT_NO = MTI_HSP.PATIENT_NO" &
                                                        "          AND MTI_LEND.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                                                        " WHERE " &
                                                        "    MTI_LEND.TAKER_CD = @STAFF_CD_BFR"
                    '医学保管 貸出情報 貸出担当者
                    sql(Enum_UPDID.UPDID_MTI_LEND_3) &= " FROM MTI_LEND " &
                                                        "     INNER JOIN MTI_HSP ON" &
                                                        "          MTI_LEND.PATIENT_NO = MTI_HSP.PATIENT_NO" &
                                                        "          AND MTI_LEND.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                                                        " WHERE " &
                                                        "    MTI_LEND.LENDCLERK_CD = @STAFF_CD_BFR"
                    '医学保管 貸出情報 返却担当者
                    sql(Enum_UPDID.UPDID_MTI_LEND_4) &= " FROM MTI_LEND " &
                                                        "     INNER JOIN MTI_HSP ON" &
                                                        "          MTI_LEND.PATIENT_NO = MTI_HSP.PATIENT_NO" &
                                                        "          AND MTI_LEND.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                                                        " WHERE " &
                                                        "    MTI_LEND.BACKCLERK_CD = @STAFF_CD_BFR"
                    '原本確認者
                    sql(Enum_UPDID.UPDID_MTI_LENDITM_1) &= " FROM MTI_LENDITM " &
                                                           "     INNER JOIN MTI_HSP ON" &
                                                           "          MTI_LENDITM.PATIENT_NO = MTI_HSP.PATIENT_NO" &
                                                           "          AND MTI_LENDITM.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                                                           " WHERE " &
                                                           "    MTI_LENDITM.RECORD_RECIPIENT_CD = @STAFF_CD_BFR"
                    '医学保管 看護記録表_作成者番号
                    sql(Enum_UPDID.UPDID_MTI_LENDITM_2) &= " FROM MTI_LENDITM " &
                                                           "     INNER JOIN MTI_HSP ON" &
                                                           "          MTI_LENDITM.PATIENT_NO = MTI_HSP.PATIENT_NO" &
                                                           "          AND MTI_LENDITM.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " &
                                                           " WHERE " &
                                                           "    MTI_LENDITM.SUMMARY_MAKER_CD = @STAFF_CD_BFR"
                    '管理項目情報_医師
                    sql(Enum_UPDID.UPDID_LTI_MNGITEMINFO_1) &= " FROM LTI_MNGITEMINFO " &
                                                               "     INNER JOIN " &
                                                               "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " &
                                                               "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
                    '管理項目情報_受診者本人分
                    sql(Enum_UPDID.UPDID_LTI_MNGITEMINFO_2) &= " FROM LTI_MNGITEMINFO " &
                                                               "     INNER JOIN " &
                                                               "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " &
                                                               "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
                    '貸出情報 借受人
                    sql(Enum_UPDID.UPDID_LTI_LENDINFO_1) &= " FROM LTI_LENDINFO " &
                                                            "     INNER JOIN " &
                                                            "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " &
                                                            "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
                    '貸出情報 受取人
                    sql(Enum_UPDID.UPDID_LTI_LENDINFO_2) &= " FROM LTI_LENDINFO " &
                                                            "     INNER JOIN " &
                                                            "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " &
                                                            "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
                    '貸出情報 貸出担当者
                    sql(Enum_UPDID.UPDID_LTI_LENDINFO_3) &= " FROM LTI_LENDINFO " &
                                                            "     INNER JOIN " &
                                                            "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " &
                                                            "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
                    '貸出情報 返却者
                    sql(Enum_UPDID.UPDID_LTI_LENDINFO_4) &= " FROM LTI_LENDINFO " &
                                                            "     INNER JOIN " &
                                                            "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " &
                                                            "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
                    '貸出情報 返却担当者
                    sql(Enum_UPDID.UPDID_LTI_LENDINFO_5) &= " FROM LTI_LENDINFO " &
                                                            "     INNER JOIN " &
                                                            "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " &
                                                            "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
                End If

                '入院日
                If chk003MAX100F010.Checked Then
                    ' The four from/to combinations are mutually exclusive, so exactly one
                    ' condition is appended for each checked box. Both dates empty gives IS NULL,
                    ' so checking the box without dates selects stays with no admission date. For
                    ' MTI slots the condition extends the main WHERE. For LTI slots it lands
                    ' inside the still-open DISTINCT subquery on MTI_HSP, which is closed only
                    ' after both date blocks have run.
                    If String.IsNullOrEmpty(dte004MAX100F010.Text) AndAlso String.IsNullOrEmpty(dte006MAX100F010.Text) Then
                        ' GetNames returns the twenty member names, and parsing each back yields
                        ' its slot index. Slot 0 is therefore never touched, and a newly added
                        ' member receives the condition without any change to this loop.
                        For Each strName As String In System.Enum.GetNames(GetType(Enum_UPDID))
                            Dim updId As Enum_UPDID = CType(System.Enum.Parse(GetType(Enum_UPDID), strName), Enum_UPDID)
                            sql(updId) &= " AND MTI_HSP.HSP_DT IS NULL "
                        Next
                    End If
                    ' Both ends filled gives BETWEEN, which includes both bounds. SetUpdPara binds
                    ' this case through getFromToValue, so the names @HSP_DT_FRM and @HSP_DT_To
                    ' must match exactly there.
                    If Not String.IsNullOrEmpty(dte004MAX100F010.Text) AndAlso Not String.IsNullOrEmpty(dte006MAX100F010.Text) Then
                        For Each strName As String In System.Enum.GetNames(GetType(Enum_UPDID))
                            Dim updId As Enum_UPDID = CType(System.Enum.Parse(GetType(Enum_UPDID), strName), Enum_UPDID)
                            sql(updId) &= " AND MTI_HSP.HSP_DT BETWEEN @HSP_DT_FRM AND @HSP_DT_To"
                        Next
                    End If
                    ' A from date alone gives an open-ended lower bound. SetUpdPara binds only
                    ' @HSP_DT_FRM for this case.
                    If Not String.IsNullOrEmpty(dte004MAX100F010.Text) AndAlso String.IsNullOrEmpty(dte006MAX100F010.Text) Then
                        For Each strName As String In System.Enum.GetNames(GetType(Enum_UPDID))
                            Dim updId As Enum_UPDID = CType(System.Enum.Parse(GetType(Enum_UPDID), strName), Enum_UPDID)
                            sql(updId) &= " AND MTI_HSP.HSP_DT >= @HSP_DT_FRM"
                        Next
                    End If
                    ' A to date alone gives an upper bound, bound by itself as @HSP_DT_To.
                    If String.IsNullOrEmpty(dte004MAX100F010.Text) AndAlso Not String.IsNullOrEmpty(dte006MAX100F010.Text) Then
                        For Each strName As String In System.Enum.GetNames(GetType(Enum_UPDID))
                            Dim updId As Enum_UPDID = CType(System.Enum.Parse(GetType(Enum_UPDID), strName), Enum_UPDID)
                            sql(updId) &= " AND MTI_HSP.HSP_DT <= @HSP_DT_To"
                        Next
                    End If
                End If

                '退院日
                If chk007MAX100F010.Checked Then
                    ' The discharge block mirrors the admission block on OUT_HSP_DT. With both
                    ' boxes checked the conditions are ANDed, so a stay must satisfy both. For
                    ' example, admission with only a from date plus discharge with no dates gives
                    ' HSP_DT >= @HSP_DT_FRM AND OUT_HSP_DT IS NULL. That selects stays admitted on
                    ' or after the from date that have no discharge date.
                    If String.IsNullOrEmpty(dte008MAX100F010.Text) AndAlso String.IsNullOrEmpty(dte010MAX100F010.Text) Then
                        For Each strName As String In System.Enum.GetNames(GetType(Enum_UPDID))
                            Dim updId As Enum_UPDID = CType(System.Enum.Parse(GetType(Enum_UPDID), strName), Enum_UPDID)
                            sql(updId) &= " AND MTI_HSP.OUT_HSP_DT IS NULL "
                        Next
                    End If
                    ' Parameter names here must stay identical to the ones SetUpdPara declares in
                    ' its discharge section.
                    If Not String.IsNullOrEmpty(dte008MAX100F010.Text) AndAlso Not String.IsNullOrEmpty(dte010MAX100F010.Text) Then
                        For Each strName As String In System.Enum.GetNames(GetType(Enum_UPDID))
                            Dim updId As Enum_UPDID = CType(System.Enum.Parse(GetType(Enum_UPDID), strName), Enum_UPDID)
                            sql(updId) &= " AND MTI_HSP.OUT_HSP_DT BETWEEN @OUT_HSP_DT_FRM AND @OUT_HSP_DT_To"
                        Next
                    End If
                    If Not String.IsNullOrEmpty(dte008MAX100F010.Text) AndAlso String.IsNullOrEmpty(dte010MAX100F010.Text) Then
                        For Each strName As String In System.Enum.GetNames(GetType(Enum_UPDID))
                            Dim updId As Enum_UPDID = CType(System.Enum.Parse(GetType(Enum_UPDID), strName), Enum_UPDID)
                            sql(updId) &= " AND MTI_HSP.OUT_HSP_DT >= @OUT_HSP_DT_FRM"
                        Next
                    End If
                    If String.IsNullOrEmpty(dte008MAX100F010.Text) AndAlso Not String.IsNullOrEmpty(dte010MAX100F010.Text) Then
                        For Each strName As String In System.Enum.GetNames(GetType(Enum_UPDID))
                            Dim updId As Enum_UPDID = CType(System.Enum.Parse(GetType(Enum_UPDID), strName), Enum_UPDID)
                            sql(updId) &= " AND MTI_HSP.OUT_HSP_DT <= @OUT_HSP_DT_To"
                        Next
                    End If
                End If

                '管理項目情報_医師
                sql(Enum_UPDID.UPDID_LTI_MNGITEMINFO_1) &= "           ) AS MTI_HSP " &
                                                           "     ON LTI_MNGITEMINFO.PATIENT_NO = MTI_HSP.PATIENT_NO " &
                                                           " WHERE " &
                                                           "    LTI_MNGITEMINFO.DOCTOR_CD = @STAFF_CD_BFR"
                '管理項目情報_受診者本人分
                sql(Enum_UPDID.UPDID_LTI_MNGITEMINFO_2) &= "           ) AS MTI_HSP " &
                                                           "     ON LTI_MNGITEMINFO.PATIENT_NO = MTI_HSP.PATIENT_NO " &
                                                           " WHERE " &
                                                           "    LTI_MNGITEMINFO.RECIPIENT_CD = @STAFF_CD_BFR"
                '貸出情報 借受人
                sql(Enum_UPDID.UPDID_LTI_LENDINFO_1) &= "           ) AS MTI_HSP " &
                                                        "     ON LTI_LENDINFO.PATIENT_NO = MTI_HSP.PATIENT_NO " &
                                                        " WHERE " &
                                                        "    LTI_LENDINFO.BORROWER_CD = @STAFF_CD_BFR"
                '貸出情報 受取人
                sql(Enum_UPDID.UPDID_LTI_LENDINFO_2) &= "           ) AS MTI_HSP " &
                                                        "     ON LTI_LENDINFO.PATIENT_NO = MTI_HSP.PATIENT_NO " &
                                                        " WHERE " &
                                                        "    LTI_LENDINFO.TAKER_CD = @STAFF_CD_BFR"
                '貸出情報 貸出担当者
                sql(Enum_UPDID.UPDID_LTI_LENDINFO_3) &= "           ) AS MTI_HSP " &
                                                        "     ON LTI_LENDINFO.PATIENT_NO = MTI_HSP.PATIENT_NO " &
                                                        " WHERE " &
                                                        "    LTI_LENDINFO.LENDCLERK_CD = @STAFF_CD_BFR"
                '貸出情報 返却者
                sql(Enum_UPDID.UPDID_LTI_LENDINFO_4) &= "           ) AS MTI_HSP " &
                                                        "     ON LTI_LENDINFO.PATIENT_NO = MTI_HSP.PATIENT_NO " &
                                                        " WHERE " &
                                                        "    LTI_LENDINFO.PERSONOFBACK_CD = @STAFF_CD_BFR"
                '貸出情報 返却担当者
                sql(Enum_UPDID.UPDID_LTI_LENDINFO_5) &= "           ) AS MTI_HSP " &
                                                        "     ON LTI_LENDINFO.PATIENT_NO = MTI_HSP.PATIENT_NO " &
                                                        " WHERE " &
                                                        "    LTI_LENDINFO.BACKCLERK_CD = @STAFF_CD_BFR"
            Else
                '伝達表
                sql(Enum_UPDID.UPDID_MTI_CH_1) &= " WHERE MTI_CH.DOCTOR_CD = @STAFF_CD_BFR"
                ' Without a check box no MTI_HSP reference exists, so a plain WHERE on the slot's
                ' own table is enough. No date parameters appear, and SetUpdPara binds none in
                ' this case.
                sql(Enum_UPDID.UPDID_MTI_CH_2) &= " WHERE REG_PERSON_CD = @STAFF_CD_BFR"
                '医師情報
                sql(Enum_UPDID.UPDID_MTI_DOCTOR) &= " WHERE MTI_DOCTOR.DOCTOR_CD = @STAFF_CD_BFR"
                sql(Enum_UPDID.UPDID_MTI_OPE_DOCTOR) &= " WHERE MTI_OPE_DOCTOR.DOCTOR_CD = @STAFF_CD_BFR"
                '病理
                sql(Enum_UPDID.UPDID_MTI_PATH) &= " WHERE MTI_PATH.DOCTOR_CD = @STAFF_CD_BFR"
                '検体
                sql(Enum_UPDID.UPDID_MTI_INSPECT) &= " WHERE " &
                                                     "(MTI_INSPECT.DOCTOR001_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR002_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR003_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR004_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR005_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR006_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR007_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR008_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR009_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR010_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR011_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR012_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR013_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR014_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR015_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR016_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR017_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR018_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR019_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR020_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR021_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR022_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR023_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR024_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR025_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR026_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR027_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR028_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR029_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR030_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR031_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR032_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR033_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR034_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR035_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR036_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR037_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR038_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR039_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.DOCTOR040_CD = @STAFF_CD_BFR   " &
                                                     " OR MTI_INSPECT.AUDITOR_CD   = @STAFF_CD_BFR) "
                '医学保管 貸出情報 借受確認書＿借受人
                sql(Enum_UPDID.UPDID_MTI_LEND_1) &= " WHERE MTI_LEND.BORROWER_CD = @STAFF_CD_BFR"
                '医学保管 貸出情報 受診者本人分
                sql(Enum_UPDID.UPDID_MTI_LEND_2) &= " WHERE MTI_LEND.TAKER_CD = @STAFF_CD_BFR"
                '医学保管 貸出情報 貸出担当者
                sql(Enum_UPDID.UPDID_MTI_LEND_3) &= " WHERE MTI_LEND.LENDCLERK_CD = @STAFF_CD_BFR"
                '医学保管 貸出情報 返却担当者
                sql(Enum_UPDID.UPDID_MTI_LEND_4) &= " WHERE MTI_LEND.BACKCLERK_CD = @STAFF_CD_BFR"
                '原本確認者
                sql(Enum_UPDID.UPDID_MTI_LENDITM_1) &= " WHERE MTI_LENDITM.RECORD_RECIPIENT_CD = @STAFF_CD_BFR"
                '医学保管 看護記録表_作成者番号
                sql(Enum_UPDID.UPDID_MTI_LENDITM_2) &= " WHERE MTI_LENDITM.SUMMARY_MAKER_CD = @STAFF_CD_BFR"
                '管理項目情報_医師
                sql(Enum_UPDID.UPDID_LTI_MNGITEMINFO_1) &= " WHERE LTI_MNGITEMINFO.DOCTOR_CD = @STAFF_CD_BFR"
                '管理項目情報_受診者本人分
                sql(Enum_UPDID.UPDID_LTI_MNGITEMINFO_2) &= " WHERE LTI_MNGITEMINFO.RECIPIENT_CD = @STAFF_CD_BFR"
                '貸出情報 借受人
                sql(Enum_UPDID.UPDID_LTI_LENDINFO_1) &= " WHERE LTI_LENDINFO.BORROWER_CD = @STAFF_CD_BFR"
                '貸出情報 受取人
                sql(Enum_UPDID.UPDID_LTI_LENDINFO_2) &= " WHERE LTI_LENDINFO.TAKER_CD = @STAFF_CD_BFR"
                '貸出情報 貸出担当者
                sql(Enum_UPDID.UPDID_LTI_LENDINFO_3) &= " WHERE LTI_LENDINFO.LENDCLERK_CD = @STAFF_CD_BFR"
                '貸出情報 返却者
                sql(Enum_UPDID.UPDID_LTI_LENDINFO_4) &= " WHERE LTI_LENDINFO.PERSONOFBACK_CD = @STAFF_CD_BFR"
                '貸出情報 返却担当者
                sql(Enum_UPDID.UPDID_LTI_LENDINFO_5) &= " WHERE LTI_LENDINFO.BACKCLERK_CD = @STAFF_CD_BFR"
            End If


        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 更新SQL用パラメータ設定
    ''' </summary>
    ''' <param name="db">データベースコントロール</param>
    Private Sub SetUpdPara(ByRef db As XCM.clsDB)
        ' Binds parameters by name on the statement just passed to setSQL. The four staff and
        ' audit parameters are bound on every call. Date parameters are declared only for the case
        ' GetSQL chose, mirroring its cases except both-empty, where GetSQL emits IS NULL and no
        ' parameter is needed. Both methods read the same check boxes and date fields, so they
        ' agree as long as the form is not changed between the two calls.
        log(XCM.clsSysMst.logLevel.logNML, "SetUpdPara", "更新用SQLパラメータ設定 Start")
        Dim cli As XSP.clsCom = Nothing
        Try
            ' clsCom is used only for getFromToValue, when both ends of a range are filled.
            cli = New XSP.clsCom
            'バインド設定
            Call db.setParam("@STAFF_CD_BFR", clsDB.Enum_dbType.STRING)
            Call db.setParam("@STAFF_CD_AFT", clsDB.Enum_dbType.STRING)
            Call db.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
            Call db.setParam("@LASTUPD_DT", clsDB.Enum_dbType.STRING)

            '値設定
            Call db.setVal("@STAFF_CD_BFR", cmb012MAX100F010.Text)
            ' The codes come from the combo Text, the same values ChkData validated, so the SQL
            ' matches exactly what was entered or picked.
            Call db.setVal("@STAFF_CD_AFT", cmb016MAX100F010.Text)
            ' LASTUPD_DT is read from the clock on each call. Each statement therefore stamps the
            ' time at which it was prepared, not one shared time for the whole run.
            Call db.setVal("@LASTUPDUSER_CD", XCM.clsSysMst.getLoginId())
            Call db.setVal("@LASTUPD_DT", System.DateTime.Now)


            ' Only the admission parameters the current case needs are declared. The parameter set
            ' therefore changes between runs with different date inputs.
            If chk003MAX100F010.Checked Then
                Dim dates As String()
                '値設定
                '入院日

                If Not String.IsNullOrEmpty(dte004MAX100F010.Text) AndAlso Not String.IsNullOrEmpty(dte006MAX100F010.Text) Then
                    ' With both ends filled, the pair comes back from getFromToValue as an array.
                    ' Element 0 binds the lower bound and element 1 the upper, matching BETWEEN
                    ' @HSP_DT_FRM AND @HSP_DT_To.
                    dates = cli.getFromToValue(dte004MAX100F010.Text, dte006MAX100F010.Text)
                    Call db.setParam("@HSP_DT_FRM", clsDB.Enum_dbType.DATE)
                    Call db.setParam("@HSP_DT_To", clsDB.Enum_dbType.DATE)
                    Call db.setVal("@HSP_DT_FRM", dates(0))
                    Call db.setVal("@HSP_DT_To", dates(1))
                End If

                ' With only one end filled, the field's text is bound directly, without going
                ' through getFromToValue.
                If Not String.IsNullOrEmpty(dte004MAX100F010.Text) AndAlso String.IsNullOrEmpty(dte006MAX100F010.Text) Then
                    Call db.setParam("@HSP_DT_FRM", clsDB.Enum_dbType.DATE)
                    Call db.setVal("@HSP_DT_FRM", dte004MAX100F010.Text)
                End If

                If String.IsNullOrEmpty(dte004MAX100F010.Text) AndAlso Not String.IsNullOrEmpty(dte006MAX100F010.Text) Then
                    Call db.setParam("@HSP_DT_To", clsDB.Enum_dbType.DATE)
                    Call db.setVal("@HSP_DT_To", dte006MAX100F010.Text)
                End If

            End If

            If chk007MAX100F010.Checked Then
                Dim dates As String()
                '値設定
                '退院日


                If Not String.IsNullOrEmpty(dte008MAX100F010.Text) AndAlso Not String.IsNullOrEmpty(dte010MAX100F010.Text) Then
                    ' The discharge range is bound the same way as the admission range above,
                    ' under the OUT_HSP_DT names GetSQL uses.
                    dates = cli.getFromToValue(dte008MAX100F010.Text, dte010MAX100F010.Text)
                    Call db.setParam("@OUT_HSP_DT_FRM", clsDB.Enum_dbType.DATE)
                    Call db.setParam("@OUT_HSP_DT_To", clsDB.Enum_dbType.DATE)
                    Call db.setVal("@OUT_HSP_DT_FRM", dates(0))
                    Call db.setVal("@OUT_HSP_DT_To", dates(1))
                End If

                If Not String.IsNullOrEmpty(dte008MAX100F010.Text) AndAlso String.IsNullOrEmpty(dte010MAX100F010.Text) Then
                    Call db.setParam("@OUT_HSP_DT_FRM", clsDB.Enum_dbType.DATE)
                    Call db.setVal("@OUT_HSP_DT_FRM", dte008MAX100F010.Text)
                End If

                If String.IsNullOrEmpty(dte008MAX100F010.Text) AndAlso Not String.IsNullOrEmpty(dte010MAX100F010.Text) Then
                    Call db.setParam("@OUT_HSP_DT_To", clsDB.Enum_dbType.DATE)
                    Call db.setVal("@OUT_HSP_DT_To", dte010MAX100F010.Text)
                End If

            End If

        Catch ex As Exception
            Throw
        Finally
            cli = Nothing
        End Try
    End Sub
#End Region

#Region "入力項目クリア処理"
    ''' <summary>
    ''' 入力項目クリア処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearInput()
        ' Called only after a fully successful run. Both boxes are unchecked, so the next run
        ' takes GetSQL's unfiltered branch unless the user checks one again. Both staff combos are
        ' emptied, so ChkData will require both codes anew.
        log(XCM.clsSysMst.logLevel.logNML, "ClearInput", "入力項目クリア Start")
        Try
            chk003MAX100F010.Checked = False
            chk007MAX100F010.Checked = False
            cmb012MAX100F010.Text = Nothing
            cmb016MAX100F010.Text = Nothing

            ' The date fields are reset through DateValue with Date.MinValue, not through Text.
            dte004MAX100F010.DateValue = Date.MinValue
            dte006MAX100F010.DateValue = Date.MinValue
            dte008MAX100F010.DateValue = Date.MinValue
            dte010MAX100F010.DateValue = Date.MinValue
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "リターン処理"
    '''<summary>
    ''' リターン処理
    ''' </summary>
    ''' <param name="ret"></param>
    ''' <param name="de"></param>
    ''' <remarks></remarks>
    Public Overrides Sub rcvData(ByVal ret As XCM.frmBase.Enum_FormReturn, ByVal de As DictionaryEntry)

        ' Called when a child form returns. Only a return from the form keyed CST_XCM020F010_CD
        ' whose value is CST_RUNPROC_NAME shows the completion message. That value is the one
        ' UpdData passes to nextErrForm after committing with queued errors, so the user sees
        ' completion once the error list is closed. Any other return falls into Case Else and does
        ' nothing.
        log(XCM.clsSysMst.logLevel.logNML, System.Reflection.MethodBase.GetCurrentMethod().Name, "戻り処理 Start")
        Try
            '戻りフォームにより処理分け
            Select Case de.Key
                Case CST_XCM020F010_CD
                    ' The value is checked for Nothing first, so ToString is never called on a
                    ' missing value.
                    If de.Value IsNot Nothing AndAlso de.Value.ToString = CST_RUNPROC_NAME Then
                        Me.showMsg("I0006", {"職員変更", Nothing})
                    End If

                Case Else

            End Select

        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "更新処理"
    ''' <summary>
    ''' 更新処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub UpdProc()
        ' The order is fixed: validation, then confirmation, then the database work. Each earlier
        ' step can end the run without touching the database. The confirmation defaults to its
        ' second button, and any answer other than vbYes cancels.
        log(XCM.clsSysMst.logLevel.logNML, "UpdProc", "更新処理 Start")
        Try
            'データを入力チェック
            If Not ChkData() Then
                Exit Sub
            End If

            '更新処理を行うか問う
            If Me.confMsg("Q0005", MessageBoxDefaultButton.Button2, {"職員を変更", Nothing}) <> vbYes Then
                Exit Sub
            End If

            'データを更新
            If UpdData() = True Then
                'データを更新したら
                '入力項目をクリアする
                Call ClearInput()
                Me.showMsg("I0006", {"職員変更", Nothing})

            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "職員検索画面Ｆ１キー押下処理"
    ''' <summary>
    ''' Opens the same search form as the two buttons, for whichever control has focus, using that
    ''' combo's own LinkControl as the label. The active control is cast to BT_MultiComboBox, so the
    ''' call succeeds only when focus is on such a combo. A failed cast is rethrown to the caller.
    ''' Returns True once the search form has been opened.
    ''' </summary>
    Public Overrides Function StaffFormProc() As Boolean
        log(XCM.clsSysMst.logLevel.logNML, "StaffFormProc", "職員コンボＦ１キー押下処理 Start")

        Try
            ' The cursor is set before the helper is created and restored in Finally, as in the
            ' button handlers.
            Me.Cursor = Cursors.WaitCursor
            'フォーム設定
            cliSTAFF = New XSP.clsStaff
            'フォームオープン
            cliSTAFF.dspStaffForm(Me, Me.ActiveControl.Name, CType(Me.ActiveControl, XCM.BT_MultiComboBox).LinkControl, XSP.clsStaff.Enum_DspMode.DSPMODE_SEARCH, CType(Me.ActiveControl, XCM.BT_MultiComboBox).DoctorFlg)
            Return True
        Catch ex As Exception
            Throw
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

#End Region
End Class

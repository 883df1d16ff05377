' Runs a screen with five search slots. Each slot keeps a result set in the database for the
' current user, and its row of labels shows when the slot last ran plus its patient and
' managed-item counts. The search, AND and OR buttons take the conditions from the condition
' control on the panel and validate them. Then, in one transaction, they fill LTW_SEARCH_WORK once
' per in-use tab, fold those rows into LTT_RESULT_INFO, and rewrite the slot's display,
' condition-text and SQL-text rows before committing and refreshing the labels. Every row is keyed
' by _userID, and the work table is keyed by user alone, so it is emptied before and after each
' fold. The list and condition buttons open child forms for one slot, and rcvData routes their
' replies back into the condition control.
Imports XCM.clsCom
Imports XCM.clsSysMst
Imports XCM.frmBase
Imports XSP
Imports System.Data.SqlClient

''' <summary>
''' The slot number 1 to 5 returned by getSearch_No is used two ways: as the SEARCH_NO written to
''' every result table, and, minus one, as the index into the four label-name arrays of the class
''' variables.
''' </summary>
Public Class LSR010F010
    Inherits LSR000F010

#Region "Enum"
    ''' <summary>
    ''' Chooses how setResultInfo folds a new search into a slot. NormalSelect replaces the slot's
    ''' rows, AndSelect keeps only rows the new search also finds, and OrSelect adds rows the slot
    ''' lacks. chkInput also reads it, to require an existing nonzero result before AND or OR.
    ''' </summary>
    Public Enum ENUM_SELTYPE As Integer
        ''' <summary>通常検索</summary>
        NormalSelect = 1
        ''' <summary>Ａｎｄ検索</summary>
        AndSelect = 2
        ''' <summary>Ｏｒ検索</summary>
        OrSelect = 3
    End Enum
    ''' <summary>
    ''' These are the values written to PATIENT_FLG and MNGITEM_FLG by addResultDsp and
    ''' updResultDsp; their flag logic sets at most one of the two to On in any run.
    ''' </summary>
    Public Enum ENUM_Flag As Integer
        ''' <summary>
        ''' Default for both flags; when tab 2 of the condition control is in use, both flags keep
        ''' this value.
        ''' </summary>
        Flag_Off = 0
        ''' <summary>
        ''' Set on exactly one flag when tab 2 is not in use: MNGITEM_FLG if tab 1 is in use,
        ''' otherwise PATIENT_FLG.
        ''' </summary>
        Flag_On = 1
    End Enum

#End Region

#Region "定数"
    ''' <summary>子画面(ID)LSR010F020 条件</summary>
    Private Const C_LSR010F020_ID As String = "LSR010F020"
    ''' <summary>SQL条件式キーワード</summary>
    Private Const C_WHERE As String = " WHERE "
    ''' <summary>SQL条件式キーワード</summary>
    Private Const C_AND As String = "   AND "
#End Region

    ''' <summary>
    ''' Created in the Load handler before the slot labels are filled, and read only by setDspCnt,
    ''' which asks it for the stored display row of this user and slot. FormClosing sets it to
    ''' Nothing.
    ''' </summary>
    Private cliResultInfo As clsLTT_RESULT_DSP
#Region "クラス変数"
    '電子カルテID
    Public fLSR000C010 As LSR000C010
    '評価項目Open
    Private fLSR010F020 As LSR010F020
    '評価項目Open
    Private fLSR010F030 As LSR010F030
    '検索情報設定処理
    '日付
    Private ctlDate() As String = {"lbl006LSR010F010", "lbl014LSR010F010", _
                                   "lbl022LSR010F010", "lbl030LSR010F010", "lbl038LSR010F010"}
    '時間
    Private ctlTime() As String = {"lbl007LSR010F010", "lbl015LSR010F010", _
                                   "lbl023LSR010F010", "lbl031LSR010F010", "lbl039LSR010F010"}
    '患者数
    Private ctlBasicInfoSu() As String = {"lbl008LSR010F010", "lbl016LSR010F010", _
                                          "lbl024LSR010F010", "lbl032LSR010F010", "lbl040LSR010F010"}
    '管理物数
    Private ctLSRgItemInfoSu() As String = {"lbl009LSR010F010", "lbl017LSR010F010", _
                                            "lbl025LSR010F010", "lbl033LSR010F010", "lbl041LSR010F010"}

    ''' <summary>
    ''' Becomes True only after setStartStatus succeeds. FormClosing therefore calls delStartStatus
    ''' only when this form registered its start status; a form that fails to start still closes but
    ''' leaves the status untouched.
    ''' </summary>
    Private pbExclusive As Boolean = False

#End Region

    ''' <summary>
    ''' ロードイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LSR010F010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        log(clsSysMst.logLevel.logNML, "LSR010F010_Load", "フォームを開くイベント")
        Try
            ' This must exist before the setDspCnt loop below, because setDspCnt reads each slot's
            ' stored counts through it; a Nothing here would make every slot lookup throw.
            cliResultInfo = New clsLTT_RESULT_DSP

            ' If the start status cannot be taken, the form closes at once and returns before
            ' pbExclusive is set, so FormClosing will not delete a status this form never held.
            If Not setStartStatus(False) Then
                closeForm()
                Exit Sub
            End If
            pbExclusive = True

            '電子カルテ（検索条件）を生成し、パネル配下に配置する
            fLSR000C010 = New LSR010C010

            ' The condition control is added to the panel before it is positioned; its Location is
            ' then relative to that panel, the same as the condition-clear button used as its
            ' reference.
            pnl045LSR010F010.Controls.Add(fLSR000C010)
            ' X matches the clear button's left edge, and Y sits one top margin below the button's
            ' bottom edge. For example, Left 8, Top 10 and Height 25 give (8, 45).
            fLSR000C010.Location = New System.Drawing.Point(btn046LSR010F010.Left, btn046LSR010F010.Top * 2 + btn046LSR010F010.Height)
            ' ctlDate holds five names, so this loop fills slots 1 to 5 from whatever is already
            ' stored for the user, giving counts from earlier sessions before any button is
            ' pressed.
            For iSearch_No As Integer = 1 To ctlDate.Length
                setDspCnt(iSearch_No)
            Next
        Catch ex As Exception
            ' A failure while loading is reported and the form closes, rather than being left
            ' half-built with the condition control or the labels missing.
            ErrorProc(ex, True)
            closeForm()
        End Try
    End Sub

    ''' <summary>
    ''' フォームが閉じるイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LSR010F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing runs from the end button, the F12 key and closeForm. Each of them ends here,
        ' where the start status and the child forms are released.
        log(clsSysMst.logLevel.logNML, "LSR010F010_FormClosing", "フォームが閉じるイベント")
        Try
            ' The inner Try reports errors from cleanup, while the outer Finally still clears
            ' every reference even when delStartStatus or one of the Dispose calls throws.
            Try
                If pbExclusive Then
                    '起動ステータス削除
                    delStartStatus()
                End If

                ' These fields hold the child forms last opened by the condition and list buttons.
                ' They are disposed here so the children do not outlive this screen.
                If Not fLSR010F020 Is Nothing Then
                    fLSR010F020.Dispose()
                End If
                If Not fLSR010F030 Is Nothing Then
                    fLSR010F030.Dispose()
                End If
            Catch ex As Exception
                ErrorProc(ex, True)
            End Try
        Finally
            ' All four references are dropped, including the condition control, so no handler
            ' running late during shutdown can reach them.
            cliResultInfo = Nothing
            fLSR000C010 = Nothing
            fLSR010F020 = Nothing
            fLSR010F030 = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 終了ボタン（F12)イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn007LSR000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn007LSR000F010.Click
        log(clsSysMst.logLevel.logNML, "btn007LSR000F010_Click", "終了ボタンクリックイベント")
        Try
            ' Closing goes through FormClosing, which releases the start status and child forms;
            ' any error is reported rather than thrown out of the click handler.
            closeForm()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 一覧ボタンx5共用イベント
    ''' </summary>
    ''' <param name="sender">一覧クラス</param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn010LSR010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btn010LSR010F010.Click, btn018LSR010F010.Click, btn026LSR010F010.Click, _
                btn034LSR010F010.Click, btn042LSR010F010.Click
        ' The button name in the log shows which of the five list buttons fired and so which slot
        ' was asked for.
        log(clsSysMst.logLevel.logNML, "btn010LSR010F010_Click", "一覧(n)ボタンクリックイベント（" & CType(sender, Button).Name & "）")
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The slot comes from the list button that fired. The label pair tested below holds
            ' that slot's patient and managed-item counts; for example, slot 2 tests lbl016 and
            ' lbl017.
            Dim iSearch_No As Integer = getSearch_No(sender)
            If iSearch_No = 1 Then
                ' setDspCnt writes counts with the format #,##0, so zero appears exactly as "0"
                ' and any other count, such as "1,204", does not match. Only a slot whose two
                ' counts are both zero is refused with E0010.
                If lbl008LSR010F010.Text = "0" AndAlso lbl009LSR010F010.Text = "0" Then
                    showMsg("E0010")
                    ' Exit Sub still passes through the Finally block, so the wait cursor is reset
                    ' even when the list form is not opened.
                    Exit Sub
                End If
            ElseIf iSearch_No = 2 Then
                If lbl016LSR010F010.Text = "0" AndAlso lbl017LSR010F010.Text = "0" Then
                    showMsg("E0010")
                    Exit Sub
                End If
            ElseIf iSearch_No = 3 Then
                If lbl024LSR010F010.Text = "0" AndAlso lbl025LSR010F010.Text = "0" Then
                    showMsg("E0010")
                    Exit Sub
                End If
            ElseIf iSearch_No = 4 Then
                If lbl032LSR010F010.Text = "0" AndAlso lbl033LSR010F010.Text = "0" Then
                    showMsg("E0010")
                    Exit Sub
                End If
            ElseIf iSearch_No = 5 Then
                If lbl040LSR010F010.Text = "0" AndAlso lbl041LSR010F010.Text = "0" Then
                    showMsg("E0010")
                    Exit Sub
                End If
            End If
            ' The list form is opened for this slot only. The field keeps the instance so that
            ' FormClosing can dispose it when this screen closes.
            fLSR010F030 = New LSR010F030(iSearch_No)
            nextForm(fLSR010F030)
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            ' Runs on every exit path, including the early returns for empty slots and any error
            ' caught above.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 条件ボタンx5共用イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn011LSR010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btn011LSR010F010.Click, btn019LSR010F010.Click, btn027LSR010F010.Click, _
                btn035LSR010F010.Click, btn043LSR010F010.Click
        ' The logged name tells which slot's condition button was pressed.
        log(clsSysMst.logLevel.logNML, "btn011LSR010F010_Click", "条件(n)ボタンクリックイベント（" & CType(sender, Button).Name & "）")
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim iSearch_No As Integer = getSearch_No(sender)
            ' The condition form receives the slot number. When it returns OK with the key
            ' C_LSR010F020_ID, rcvData clears the condition control and loads the chosen condition
            ' into it.
            fLSR010F020 = New LSR010F020(iSearch_No)
            nextForm(fLSR010F020)
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' クリアボタンx5共用イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn012LSR010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btn012LSR010F010.Click, btn020LSR010F010.Click, btn028LSR010F010.Click, _
                btn036LSR010F010.Click, btn044LSR010F010.Click
        log(clsSysMst.logLevel.logNML, "btn012LSR010F010_Click", "クリアボタン(n)クリックイベント（" & CType(sender, Button).Name & "）")
        Try
            ' Clears only this slot. The four deletes below remove, for the current user, its
            ' result rows, display row, condition-text rows and SQL-text rows; the other four
            ' slots are untouched.
            Dim iSearch_No As Integer = getSearch_No(sender)

            ' Neither local is read afterwards in this handler.
            Dim iRetSQL As Integer = 0
            Dim blnRet As Boolean = True

            Me.Cursor = Cursors.WaitCursor

            ' The four deletes share one transaction, so a failure partway rolls back all of them
            ' and the slot never holds a display row without its result rows.
            Using db As New clsDB(ctlConfigData, False)
                With db
                    Try
                        '**********************
                        '**トランザクション開始
                        '**********************
                        .ctlTran(clsDB.Enum_TranCtl.tranStart, False)
                        '***************************
                        '**DB アクセス：ＤＥＬ
                        '***************************
                        delResult_Info(db, iSearch_No)
                        ' This display row is the one read back through cliResultInfo by setDspCnt
                        ' for the slot's labels.
                        delResult_Dsp(db, iSearch_No)
                        delResult_Dsp2(db, iSearch_No)
                        delSearch_Cnt_Info(db, iSearch_No)
                        '********************************
                        '**トランザクション終了（COMMIT）
                        '********************************
                        .ctlTran(clsDB.Enum_TranCtl.tranCom, False)
                        ' Runs only after the commit, so the labels reflect the cleared state
                        ' rather than the state before the deletes.
                        setDspCnt(iSearch_No)
                    Catch ex As System.Data.SqlClient.SqlException
                        ' statTran is tested before rolling back, so a rollback is attempted only
                        ' while a transaction is open, for example not when the failure came from
                        ' starting it.
                        If db.statTran Then
                            '*********************************
                            '**トランザクション終了（ロールバック）
                            '*********************************
                            .ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                        End If
                        ' The error is reported here and not rethrown, so the outer Catch does not
                        ' report it a second time.
                        Call ErrorProc(ex, True)
                    Catch ex As Exception
                        If db.statTran Then
                            '*********************************
                            '**トランザクション終了（ロールバック）
                            '*********************************
                            .ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                        End If
                        Call ErrorProc(ex, True)
                    End Try
                End With
            End Using
        Catch ex As Exception
            ' Catches failures outside the transaction block, such as building the database object
            ' or resolving the slot.
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' 条件クリアボタンイベント
    ''' </summary>
    ''' <param name="sender">条件クリア</param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn046LSR010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn046LSR010F010.Click
        ' Empties the condition control only; no database rows or slot labels change.
        log(clsSysMst.logLevel.logNML, "btn046LSR010F010_Click", "検索条件クリアイベント")
        Try
            fLSR000C010.Clear()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub


    ''' <summary>
    ''' 検索ボタンx5共用イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn047LSR010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btn047LSR010F010.Click, btn050LSR010F010.Click, btn053LSR010F010.Click, btn056LSR010F010.Click, btn059LSR010F010.Click
        ' One handler serves all five search buttons; the slot is resolved from the sender below.
        log(clsSysMst.logLevel.logNML, "btn047LSR010F010_Click", "検索(n)ボタンクリックイベント（" & CType(sender, Button).Name & "）")
        Try
            ' Read before validation. SQL is the base statement run once per tab, and DBParam
            ' carries the WHERE fragments and parameters tagged by table code. SQLWHERE and
            ' SEARCH_CNT_INFO are the records stored for the slot after the fold.
            Dim searchInfo As clsLSR000COut = fLSR000C010.getSearchInfo
            Me.Cursor = Cursors.WaitCursor

            Dim iSearch_No As Integer = getSearch_No(sender)
            ' chkInput queues and shows its own errors, so the handler just stops; nothing has
            ' been written yet and Finally resets the cursor.
            If Not chkInput(iSearch_No, ENUM_SELTYPE.NormalSelect) Then
                Exit Sub
            End If

            ' Everything from filling the work table to storing the SQL text runs in one
            ' transaction, so an error anywhere leaves the slot as it was before the click.
            Using db As New clsDB(ctlConfigData, False)
                With db
                    Try
                        '**********************
                        '**トランザクション開始
                        '**********************
                        .ctlTran(clsDB.Enum_TranCtl.tranStart, False)

                        ' Order matters here. searchData fills LTW_SEARCH_WORK, setResultInfo
                        ' reads it into LTT_RESULT_INFO and then empties it, and the count queries
                        ' in addResultDsp read LTT_RESULT_INFO. Each step needs the previous
                        ' step's rows inside this transaction.
                        searchData(db, iSearch_No, searchInfo.SQL, searchInfo.DBParam)

                        '***************************
                        '**DB アクセス：INSERT INTO
                        '***************************
                        '検索処理結果情報
                        setResultInfo(db, iSearch_No, ENUM_SELTYPE.NormalSelect, fLSR000C010.CondCount)

                        ' addResultDsp replaces the slot's display row with fresh counts. On
                        ' False, everything done above is rolled back, and Exit Try skips the
                        ' commit, the label refresh and the message.
                        If Not addResultDsp(db, iSearch_No) Then
                            If db.statTran Then
                                '*********************************
                                '**トランザクション終了（ロールバック）
                                '*********************************
                                .ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                            End If
                            Exit Try
                        End If
                        ' Both helpers delete the slot's existing rows first, so the condition
                        ' text and SQL text are replaced, not appended.
                        addResultDsp2(db, iSearch_No, searchInfo.SQLWHERE)
                        addSearchCntInfo(db, iSearch_No, searchInfo.SEARCH_CNT_INFO)
                        '********************************
                        '**トランザクション終了（COMMIT）
                        '********************************
                        .ctlTran(clsDB.Enum_TranCtl.tranCom, False)
                        ' The labels are refreshed only after the commit, so they show the stored
                        ' result.
                        setDspCnt(iSearch_No)

                        ' Shown only after a successful commit; the error paths below show their
                        ' own messages instead.
                        showMsg("I0006", {"検索", Nothing})
                        ' Moves focus to the same slot's list button, ready to open the result.
                        ' For example, the slot 3 search button btn053 focuses btn026.
                        Select Case CType(sender, Button).Name
                            Case btn047LSR010F010.Name : btn010LSR010F010.Focus()
                            Case btn050LSR010F010.Name : btn018LSR010F010.Focus()
                            Case btn053LSR010F010.Name : btn026LSR010F010.Focus()
                            Case btn056LSR010F010.Name : btn034LSR010F010.Focus()
                            Case btn059LSR010F010.Name : btn042LSR010F010.Focus()
                        End Select
                    Catch ex As System.Data.SqlClient.SqlException
                        ' The same rollback guard as in the clear handler, so a half-filled work
                        ' table or result set is never committed.
                        If db.statTran Then
                            '*********************************
                            '**トランザクション終了（ロールバック）
                            '*********************************
                            .ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                        End If
                        Call ErrorProc(ex, True)
                        ' 2627 is SQL Server's error number for a violated primary key or unique
                        ' constraint. In that case E0007 follows the general error report.
                        If ex.Number = 2627 Then
                            showMsg("E0007", {"検索", Nothing})
                        End If
                    Catch ex As Exception
                        If db.statTran Then
                            '*********************************
                            '**トランザクション終了（ロールバック）
                            '*********************************
                            .ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                        End If
                        Call ErrorProc(ex, True)
                    End Try
                End With
            End Using
        Catch ex As Exception
            ' Catches failures before the transaction, including getSearchInfo and chkInput
            ' throwing.
            ErrorProc(ex, True)
        Finally
            ' Resets the cursor on every path, including the early return after failed validation.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' ＡＮＤボタンx5共用イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn048LSR010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btn048LSR010F010.Click, btn051LSR010F010.Click, btn054LSR010F010.Click, _
            btn057LSR010F010.Click, btn060LSR010F010.Click
        log(clsSysMst.logLevel.logNML, "btn048LSR010F010_Click", "ＡＮＤ(n)ボタンクリックイベント（" & CType(sender, Button).Name & "）")
        Try
            ' Unlike the search handler, the AND and OR handlers set the wait cursor only after
            ' validation has passed.
            Dim searchInfo As clsLSR000COut = fLSR000C010.getSearchInfo

            Dim iSearch_No As Integer = getSearch_No(sender)
            ' With AndSelect, chkInput also requires the slot's patient-count label to be nonzero,
            ' so there is an existing result to narrow.
            If Not chkInput(iSearch_No, ENUM_SELTYPE.AndSelect) Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor

            ' Same single-transaction layout as the search handler; only the fold mode and the
            ' display step differ.
            Using db As New clsDB(ctlConfigData, False)
                With db
                    Try
                        '**********************
                        '**トランザクション開始
                        '**********************
                        .ctlTran(clsDB.Enum_TranCtl.tranStart, False)

                        ' Fills the work table exactly as a normal search does. The difference is
                        ' that setResultInfo then narrows the slot's existing rows instead of
                        ' replacing them.
                        searchData(db, iSearch_No, searchInfo.SQL, searchInfo.DBParam)
                        '***************************
                        '**DB アクセス：INSERT INTO
                        '***************************
                        '検索処理結果情報
                        setResultInfo(db, iSearch_No, ENUM_SELTYPE.AndSelect, fLSR000C010.CondCount)

                        ' updResultDsp updates the existing display row in place. START_DT stays
                        ' as it was while END_DT moves to now, so the slot keeps the time of its
                        ' first run.
                        If Not updResultDsp(db, iSearch_No) Then
                            If db.statTran Then
                                '*********************************
                                '**トランザクション終了（ロールバック）
                                '*********************************
                                .ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                            End If
                            ' Exit Try skips the commit and the label refresh after the rollback;
                            ' the labels keep showing the previous stored values.
                            Exit Try
                        End If
                        ' The condition text and SQL text now describe this AND step only, since
                        ' both helpers first delete what the slot held.
                        addResultDsp2(db, iSearch_No, searchInfo.SQLWHERE)
                        addSearchCntInfo(db, iSearch_No, searchInfo.SEARCH_CNT_INFO)
                        '********************************
                        '**トランザクション終了（COMMIT）
                        '********************************
                        .ctlTran(clsDB.Enum_TranCtl.tranCom, False)
                        setDspCnt(iSearch_No)

                        showMsg("I0006", {"検索", Nothing})
                    Catch ex As System.Data.SqlClient.SqlException
                        ' Any SQL error rolls back the narrowing, so the slot keeps its rows from
                        ' before the click.
                        If db.statTran Then
                            '*********************************
                            '**トランザクション終了（ロールバック）
                            '*********************************
                            .ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                        End If
                        Call ErrorProc(ex, True)
                        ' Primary key or unique violations (2627) get the extra message E0007.
                        If ex.Number = 2627 Then
                            showMsg("E0007", {"検索", Nothing})
                        End If
                    Catch ex As Exception
                        If db.statTran Then
                            '*********************************
                            '**トランザクション終了（ロールバック）
                            '*********************************
                            .ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                        End If
                        Call ErrorProc(ex, True)
                    End Try
                End With
            End Using
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' ＯＲボタンx5共用イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn049LSR010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btn049LSR010F010.Click, btn052LSR010F010.Click, btn055LSR010F010.Click, _
                btn058LSR010F010.Click, btn061LSR010F010.Click
        log(clsSysMst.logLevel.logNML, "btn049LSR010F010_Click", "ＯＲ(n)ボタンクリックイベント（" & CType(sender, Button).Name & "）")
        Try
            ' The conditions are read before slot resolution and validation, the same as in the
            ' AND handler.
            Dim searchInfo As clsLSR000COut = fLSR000C010.getSearchInfo

            Dim iSearch_No As Integer = getSearch_No(sender)
            ' OrSelect has the same precondition as AND: the slot must already show a nonzero
            ' patient count.
            If Not chkInput(iSearch_No, ENUM_SELTYPE.OrSelect) Then
                Exit Sub
            End If

            ' Set after validation, so a refused OR leaves the cursor unchanged.
            Me.Cursor = Cursors.WaitCursor

            Using db As New clsDB(ctlConfigData, False)
                With db
                    Try
                        '**********************
                        '**トランザクション開始
                        '**********************
                        .ctlTran(clsDB.Enum_TranCtl.tranStart, False)

                        ' With OrSelect, setResultInfo inserts matching keys the slot lacks and
                        ' removes none.
                        searchData(db, iSearch_No, searchInfo.SQL, searchInfo.DBParam)
                        '***************************
                        '**DB アクセス：INSERT INTO
                        '***************************
                        '検索処理結果情報
                        setResultInfo(db, iSearch_No, ENUM_SELTYPE.OrSelect, fLSR000C010.CondCount)

                        ' The display row is updated rather than replaced, so START_DT survives
                        ' the OR step.
                        If Not updResultDsp(db, iSearch_No) Then
                            If db.statTran Then
                                '*********************************
                                '**トランザクション終了（ロールバック）
                                '*********************************
                                .ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                            End If
                            ' After the rollback, nothing from this OR step remains in the work
                            ' table or the result rows.
                            Exit Try
                        End If
                        ' The stored condition text reflects the OR step's conditions, not the
                        ' combined history of the slot.
                        addResultDsp2(db, iSearch_No, searchInfo.SQLWHERE)
                        addSearchCntInfo(db, iSearch_No, searchInfo.SEARCH_CNT_INFO)
                        '********************************
                        '**トランザクション終了（COMMIT）
                        '********************************
                        .ctlTran(clsDB.Enum_TranCtl.tranCom, False)
                        setDspCnt(iSearch_No)

                        ' Unlike the search handler, AND and OR leave focus where it was after
                        ' success.
                        showMsg("I0006", {"検索", Nothing})
                    Catch ex As System.Data.SqlClient.SqlException
                        If db.statTran Then
                            '*********************************
                            '**トランザクション終了（ロールバック）
                            '*********************************
                            .ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                        End If
                        Call ErrorProc(ex, True)
                        ' A primary key or unique violation (2627), for instance on the result
                        ' table, also shows E0007.
                        If ex.Number = 2627 Then
                            showMsg("E0007", {"検索", Nothing})
                        End If
                    Catch ex As Exception
                        If db.statTran Then
                            '*********************************
                            '**トランザクション終了（ロールバック）
                            '*********************************
                            .ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                        End If
                        Call ErrorProc(ex, True)
                    End Try
                End With
            End Using
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' 検索番号取得
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getSearch_No(ByVal sender As Object) As Integer
        ' Maps a sender to its slot by identity comparison against each named button, not by name.
        log(clsSysMst.logLevel.logDBG, "getSearch_No", "検索番号をコントロールより取得")
        Try
            ' Each slot owns six buttons: list, condition, clear, search, AND and OR. Slot 1 uses
            ' btn010, 011, 012, 047, 048 and 049; slot 2 uses btn018, 019, 020, 050, 051 and 052;
            ' and so on up to slot 5.
            If CType(sender, Button).Equals(btn010LSR010F010) OrElse CType(sender, Button).Equals(btn011LSR010F010) OrElse _
                CType(sender, Button).Equals(btn012LSR010F010) OrElse CType(sender, Button).Equals(btn047LSR010F010) OrElse _
                CType(sender, Button).Equals(btn048LSR010F010) OrElse CType(sender, Button).Equals(btn049LSR010F010) Then
                Return 1
            ElseIf CType(sender, Button).Equals(btn018LSR010F010) OrElse CType(sender, Button).Equals(btn019LSR010F010) OrElse _
                CType(sender, Button).Equals(btn020LSR010F010) OrElse CType(sender, Button).Equals(btn050LSR010F010) OrElse _
                CType(sender, Button).Equals(btn051LSR010F010) OrElse CType(sender, Button).Equals(btn052LSR010F010) Then
                Return 2
            ElseIf CType(sender, Button).Equals(btn026LSR010F010) OrElse CType(sender, Button).Equals(btn027LSR010F010) OrElse _
                CType(sender, Button).Equals(btn028LSR010F010) OrElse CType(sender, Button).Equals(btn053LSR010F010) OrElse _
                CType(sender, Button).Equals(btn054LSR010F010) OrElse CType(sender, Button).Equals(btn055LSR010F010) Then
                Return 3
            ElseIf CType(sender, Button).Equals(btn034LSR010F010) OrElse CType(sender, Button).Equals(btn035LSR010F010) OrElse _
                CType(sender, Button).Equals(btn036LSR010F010) OrElse CType(sender, Button).Equals(btn056LSR010F010) OrElse _
                CType(sender, Button).Equals(btn057LSR010F010) OrElse CType(sender, Button).Equals(btn058LSR010F010) Then
                Return 4
            ElseIf CType(sender, Button).Equals(btn042LSR010F010) OrElse CType(sender, Button).Equals(btn043LSR010F010) OrElse _
                CType(sender, Button).Equals(btn044LSR010F010) OrElse CType(sender, Button).Equals(btn059LSR010F010) OrElse _
                CType(sender, Button).Equals(btn060LSR010F010) OrElse CType(sender, Button).Equals(btn061LSR010F010) Then
                Return 5
            End If
            ' Any other button yields 0, which setDspCnt would turn into index -1 and fail on. The
            ' shared handlers rely on being wired only to the thirty buttons listed above.
            Return 0
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <param name="iSearch_No">検索No</param>
    ''' <param name="seltype">検索タイプ</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function chkInput(ByVal iSearch_No As Integer, _
                              ByVal seltype As ENUM_SELTYPE) As Boolean
        ' Queues errors through addErrList and shows them together, so the user sees every problem
        ' from one click at once.
        log(clsSysMst.logLevel.logDBG, "chkInput", "入力チェック")
        Try
            Dim blnExistPage As Boolean = False
            '検索項目登録
            For i As Integer = 0 To fLSR000C010.tab001LSR000C010.TabPages.Count - 1
                If fLSR000C010(i) Then
                    blnExistPage = True
                    Exit For
                End If
            Next
            ' The error is queued against the tab control's name rather than shown at once, so the
            ' slot checks below still run and all problems are reported together.
            If Not blnExistPage Then
                addErrList("E0003", fLSR000C010.tab001LSR000C010.Name, "検索", _
                           {"検索処理条件が未指定の", "検索", Nothing})
            End If

            Select Case seltype
                Case LSR010F010.ENUM_SELTYPE.AndSelect, LSR010F010.ENUM_SELTYPE.OrSelect
                    ' iSearch_No - 1 gives the slot index 0 to 4, and each case tests that slot's
                    ' patient-count label. For example, slot 4 is case 3 and tests lbl032.
                    Select Case iSearch_No - 1
                        Case 0
                            If lbl008LSR010F010.Text = "0" Then
                                addErrList("E0010", fLSR000C010.tab001LSR000C010.Name, "検索", Nothing)
                            End If
                        Case 1
                            If lbl016LSR010F010.Text = "0" Then
                                addErrList("E0010", fLSR000C010.tab001LSR000C010.Name, "検索", Nothing)
                            End If
                        Case 2
                            If lbl024LSR010F010.Text = "0" Then
                                addErrList("E0010", fLSR000C010.tab001LSR000C010.Name, "検索", Nothing)
                            End If
                        Case 3
                            If lbl032LSR010F010.Text = "0" Then
                                addErrList("E0010", fLSR000C010.tab001LSR000C010.Name, "検索", Nothing)
                            End If
                        Case 4
                            If lbl040LSR010F010.Text = "0" Then
                                addErrList("E0010", fLSR000C010.tab001LSR000C010.Name, "検索", Nothing)
                            End If
                    End Select
            End Select

            ' Any queued error opens the error list form and returns False, before any database
            ' access.
            If getErrCount() > 0 Then
                nextErrForm()
                Return False
            End If

            ' True means the tab check passed and, for AND or OR, that the slot already shows
            ' patients.
            Return True

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 件数取得
    ''' </summary>
    ''' <param name="iSearch_No">検索No</param>
    ''' <remarks></remarks>
    Private Sub setDspCnt(ByVal iSearch_No As Integer)
        ' Refreshes one slot's four labels from its stored display row through cliResultInfo.
        log(clsSysMst.logLevel.logDBG, "setDspCnt", "件数取得")
        ' idx maps slot 1 to 5 onto 0 to 4 in the four label-name arrays. For example, slot 3
        ' fills lbl022, lbl023, lbl024 and lbl025.
        Dim idx As Integer = iSearch_No - 1

        Try
            Dim r As datLTT_RESULT_DSP = cliResultInfo.getResultDsp(_userID, iSearch_No)
            ' No stored display row means the slot has never run or was cleared. The date and time
            ' go blank and both counts show "0", which the list and AND/OR checks treat as empty.
            If r Is Nothing Then
                setControlText(ctlDate(idx), "")
                setControlText(ctlTime(idx), "")
                setControlText(ctlBasicInfoSu(idx), "0")
                setControlText(ctLSRgItemInfoSu(idx), "0")
            Else
                ' END_DT feeds both the date and time labels. updResultDsp moves it on each AND or
                ' OR, so the labels show the latest step, not the first search.
                setControlText(ctlDate(idx), r.END_DT.ToString("yyyy/MM/dd"))
                setControlText(ctlTime(idx), r.END_DT.ToString("HH:mm:ss"))
                ' #,##0 inserts thousands separators: 12345 shows as "12,345", and 0 shows as "0",
                ' which the empty-slot checks compare against.
                setControlText(ctlBasicInfoSu(idx), Format(r.PATIENT_NUM, "#,##0"))
                setControlText(ctLSRgItemInfoSu(idx), Format(r.MNGITEM_NUM, "#,##0"))
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 処理群　検索ワーク保存（INSERT）
    ''' </summary>
    ''' <param name="db">データベースアクセスクラス</param>
    ''' <param name="iSearch_No">検索No</param>
    ''' <param name="strSQL">SQL条件</param>
    ''' <param name="dbParam">パラメータ情報</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function searchData(ByVal db As clsDB, _
                                ByVal iSearch_No As Integer, _
                                ByVal strSQL As String, _
                                ByVal dbParam As List(Of clsLSR000COut.clsDBPARAM)) As Boolean
        ' Fills the work table for the current user; setResultInfo must run next, because it reads
        ' these rows and then deletes them.
        log(clsSysMst.logLevel.logDBG, "searchData", "LTW_検索処理検索作成")
        Try
            Dim iRetSQL As Integer = 0
            Dim blnRet As Boolean = True
            With db
                ' This user's work rows are emptied first, so leftovers from an earlier run cannot
                ' raise the per-key counts that setResultInfo compares with the number of
                ' conditions.
                Try
                    '***************************
                    '** 検索処理検索Del
                    delSearch_Work(db)

                    ' One INSERT runs per in-use tab, made of the base SQL from the condition
                    ' control plus the WHERE clause built for that tab's table code. Each tab thus
                    ' adds rows for the keys its own conditions match.
                    For i As Integer = 0 To fLSR000C010.tab001LSR000C010.TabPages.Count - 1
                        If fLSR000C010(i) Then
                            ' The SQL text and all parameters are set again on each pass, because
                            ' the WHERE clause and its parameters change from tab to tab.
                            .setSQL(strSQL & Me.getSqlWhere(fLSR000C010.Table_Cd(i), dbParam), False)
                            .setParam("@USER_CD", clsDB.Enum_dbType.STRING)
                            .setVal("@USER_CD", _userID)
                            ' @TABLE_CD tags every work row with the tab that produced it;
                            ' setResultInfo counts these rows per key with COUNT(TABLE_CD).
                            .setParam("@TABLE_CD", clsDB.Enum_dbType.INTEGER)
                            ' @TABLE_CD receives the tab index i, not Table_Cd(i).
                            ' setResultInfo only counts work rows per key and does not compare
                            ' this value.
                            .setVal("@TABLE_CD", i.ToString)

                            ' Only the parameters tagged with this tab's table code are bound,
                            ' matching the fragments getSqlWhere chose. Entries with an empty
                            ' Param_Name add WHERE text but no parameter.
                            For Each param As clsLSR000COut.clsDBPARAM In dbParam
                                If param.Table_Cd = fLSR000C010.Table_Cd(i) Then
                                    If Not String.IsNullOrEmpty(param.Param_Name) Then
                                        .setParam(param.Param_Name, param.dbType)
                                        .setVal(param.Param_Name, param.Value)
                                    End If
                                End If
                            Next

                            ' The last-update user and time are bound on every pass, so all work
                            ' rows from one click carry the same user and nearly the same time.
                            .setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                            .setVal("@LASTUPDUSER_CD", _userID)

                            .setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
                            .setVal("@LASTUPD_DT", Now)

                            '***************************
                            iRetSQL = .execNonQuery(False)
                            ' A tab whose insert adds no rows makes the result False, but the loop
                            ' continues with the remaining tabs. The handlers call this function
                            ' without testing its result.
                            If iRetSQL <= 0 Then blnRet = False
                        End If
                    Next

                    '****************************
                Catch ex As SqlException
                    blnRet = False
                    Throw
                Catch ex As Exception
                    blnRet = False
                    Throw
                End Try
            End With
            Return blnRet

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 渡したテーブル識別番号のWHERE文を取得する
    ''' </summary>
    ''' <param name="iTable_Cd">テーブル識別番号<see cref="clsCom.enumTableCd"/></param>
    ''' <param name="dbParam">WHERE文のパラメータ情報</param>
    ''' <returns>SQL文</returns>
    ''' <remarks></remarks>
    Private Function getSqlWhere(ByVal iTable_Cd As Integer, ByVal dbParam As List(Of clsLSR000COut.clsDBPARAM)) As String
        ' Builds the WHERE clause for one table code from the condition fragments, in the order of
        ' dbParam.
        log(clsSysMst.logLevel.logDBG, "getSqlWhere", "テーブルコード単位のSQL WHERE文取得")
        Try
            Dim strSql As String = ""
            ' Despite its name, this counts matched entries: only the first gets C_WHERE, and
            ' every later one gets C_AND.
            Dim blnIsFirst As Integer = 0

            ' Worked example: two entries for table 3 with "A = @a" and "B = @b" give " WHERE A =
            ' @a   AND B = @b". Entries for other tables are skipped.
            For Each param As clsLSR000COut.clsDBPARAM In dbParam
                If param.Table_Cd = iTable_Cd Then
                    If blnIsFirst = 0 Then
                        strSql &= C_WHERE & param.Sql_Where
                    Else
                        strSql &= C_AND & param.Sql_Where
                    End If
                    blnIsFirst += 1
                End If
            Next

            ' When no entry matches the table code the result is empty, and the base SQL runs
            ' without a filter of its own.
            Return strSql

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 処理群　検索結果情報
    ''' </summary>
    ''' <param name="db">データベースアクセスクラス</param>
    ''' <param name="iSearch_No">検索No</param>
    ''' <param name="seltype">検索タイプ</param>
    ''' <param name="iTable_Cd_Count">テーブルコードの数</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function setResultInfo(ByVal db As clsDB, _
                                   ByVal iSearch_No As Integer, _
                                    ByVal seltype As ENUM_SELTYPE, _
                                   ByVal iTable_Cd_Count As Integer) As Boolean
        ' Folds the work rows into the slot's result rows according to seltype, then empties the
        ' work table.
        log(clsSysMst.logLevel.logDBG, "setResultInfo", "LTW_検索処理結果情報作成")
        Try
            Dim iRetSQL As Integer = 0
            Dim blnRet As Boolean = True
            With db
                Try
                    '****************************
                    '** 検索処理結果情報
                    '****************************
                    If seltype = LSR010F010.ENUM_SELTYPE.NormalSelect Then
                        delResult_Info(db, iSearch_No)
                    End If

                    Select Case seltype
                        Case LSR010F010.ENUM_SELTYPE.NormalSelect
                            ' Keeps the keys (patient, item, serial, lend serial) whose work-row
                            ' count equals @TABLE_CD_COUNT, taken from the condition control's
                            ' CondCount. With a count of 2, a key inserted once by tab 0 and once
                            ' by tab 2 is stored; a key found only by tab 0 has count 1 and is
                            ' dropped.
                            .setSQL("INSERT INTO LTT_RESULT_INFO ( " & _
                                    " USER_CD, " & _
                                    " SEARCH_NO, " & _
                                    " PATIENT_NO, " & _
                                    " MNGITEM_CD, " & _
                                    " SERIAL_NO, " & _
                                    " LENDSERIAL_NO, " & _
                                    " LASTUPDUSER_CD, " & _
                                    " LASTUPD_DT " & _
                                    ") " & _
                                    " SELECT " & _
                                    "  @USER_CD AS USER_CD, " & _
                                    "  @SEARCH_NO AS SEARCH_NO, " & _
                                    "  PATIENT_NO, " & _
                                    "  MNGITEM_CD, " & _
                                    "  SERIAL_NO, " & _
                                    "  LENDSERIAL_NO, " & _
                                    "  @USER_CD AS LASTUPDUSER_CD, " & _
                                    "  @LASTUPD_DT AS LASTUPD_DT " & _
                                    " FROM LTW_SEARCH_WORK " & _
                                    " WHERE USER_CD = @USER_CD " & _
                                    " GROUP BY PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO " & _
                                    " HAVING COUNT(TABLE_CD) = @TABLE_CD_COUNT", False)
                        Case LSR010F010.ENUM_SELTYPE.AndSelect
                            ' Deletes the slot's rows whose key does not reach the same count in
                            ' the new work rows. For example, slot rows A, B and C with new
                            ' matches A and C leave A and C; a new match D is not added.
                            .setSQL("DELETE RI " & _
                                       "FROM LTT_RESULT_INFO RI " & _
                                      "WHERE RI.USER_CD = @USER_CD " & _
                                        "  AND RI.SEARCH_NO = @SEARCH_NO " & _
                                        "  AND NOT EXISTS ( " & _
                                        "  SELECT  " & _
                                        "   PATIENT_NO,  " & _
                                        "   MNGITEM_CD,  " & _
                                        "   SERIAL_NO,  " & _
                                        "   LENDSERIAL_NO " & _
                                        "  FROM  " & _
                                        "  (  " & _
                                        "   SELECT  " & _
                                        "    USER_CD,  " & _
                                        "    PATIENT_NO,  " & _
                                        "    MNGITEM_CD,  " & _
                                        "    SERIAL_NO,  " & _
                                        "    LENDSERIAL_NO,  " & _
                                        "    COUNT(TABLE_CD) AS TABLE_CD_COUNT   " & _
                                        "   FROM LTW_SEARCH_WORK  " & _
                                        "   WHERE USER_CD = @USER_CD  " & _
                                        "   GROUP BY USER_CD, PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO  " & _
                                        "  ) SW  " & _
                                        "  WHERE RI.PATIENT_NO = SW.PATIENT_NO    " & _
                                        "    AND RI.MNGITEM_CD = SW.MNGITEM_CD    " & _
                                        "    AND RI.SERIAL_NO = SW.SERIAL_NO    " & _
                                        "    AND RI.LENDSERIAL_NO = SW.LENDSERIAL_NO    " & _
                                        "    AND SW.TABLE_CD_COUNT = @TABLE_CD_COUNT  " & _
                                        "  GROUP BY PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO " & _
                                        " )", False)
                        Case LSR010F010.ENUM_SELTYPE.OrSelect
                            ' Inserts keys that reach the count and are absent from the slot,
                            ' found through a LEFT JOIN where RI.PATIENT_NO is NULL. For example,
                            ' slot rows A and B with new matches B and D gain only D, so no key is
                            ' stored twice.
                            .setSQL("INSERT INTO LTT_RESULT_INFO ( " & _
                                       " USER_CD, " & _
                                       " SEARCH_NO, " & _
                                       " PATIENT_NO, " & _
                                       " MNGITEM_CD, " & _
                                       " SERIAL_NO, " & _
                                       " LENDSERIAL_NO, " & _
                                       " LASTUPDUSER_CD, " & _
                                       " LASTUPD_DT " & _
                                       ") SELECT " & _
                                       " @USER_CD AS USER_CD, " & _
                                       " @SEARCH_NO AS SEARCH_NO, " & _
                                       " SW.PATIENT_NO, " & _
                                       " SW.MNGITEM_CD, " & _
                                       " SW.SERIAL_NO, " & _
                                       " SW.LENDSERIAL_NO, " & _
                                       " @USER_CD AS LASTUPDUSER_CD, " & _
                                       " @LASTUPD_DT AS LASTUPD_DT " & _
                                       "FROM  " & _
                                       " (  " & _
                                       "  SELECT  " & _
                                       "   PATIENT_NO,  " & _
                                       "   MNGITEM_CD,  " & _
                                       "   SERIAL_NO,  " & _
                                       "   LENDSERIAL_NO,  " & _
                                       "   COUNT(TABLE_CD) AS TABLE_CD_COUNT   " & _
                                       "  FROM LTW_SEARCH_WORK   " & _
                                       "  WHERE USER_CD = @USER_CD   " & _
                                       "  GROUP BY PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO  " & _
                                        " ) SW " & _
                                        "LEFT JOIN  " & _
                                        " (  " & _
                                        "  SELECT  " & _
                                        "   PATIENT_NO,  " & _
                                        "   MNGITEM_CD,  " & _
                                        "   SERIAL_NO,  " & _
                                        "   LENDSERIAL_NO   " & _
                                        "  FROM LTT_RESULT_INFO   " & _
                                        "  WHERE USER_CD = @USER_CD     " & _
                                        "    AND SEARCH_NO = @SEARCH_NO  " & _
                                        " ) RI " & _
                                        "ON RI.PATIENT_NO = SW.PATIENT_NO " & _
                                        "AND RI.MNGITEM_CD = SW.MNGITEM_CD " & _
                                        "AND RI.SERIAL_NO = SW.SERIAL_NO " & _
                                        "AND RI.LENDSERIAL_NO = SW.LENDSERIAL_NO " & _
                                        "WHERE TABLE_CD_COUNT = @TABLE_CD_COUNT  " & _
                                        "  AND RI.PATIENT_NO IS NULL", False)
                    End Select

                    ' All five parameters are bound whichever branch was chosen. The DELETE branch
                    ' does not refer to @LASTUPD_DT or @LASTUPDUSER_CD, and SQL Server does not
                    ' require every supplied parameter to be used.
                    .setParam("@USER_CD", clsDB.Enum_dbType.STRING)
                    .setVal("@USER_CD", _userID)
                    .setParam("@SEARCH_NO", clsDB.Enum_dbType.INTEGER)
                    .setVal("@SEARCH_NO", iSearch_No)
                    .setParam("@TABLE_CD_COUNT", clsDB.Enum_dbType.INTEGER)
                    .setVal("@TABLE_CD_COUNT", iTable_Cd_Count)
                    .setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                    .setVal("@LASTUPDUSER_CD", _userID)
                    .setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
                    .setVal("@LASTUPD_DT", Now)
                    '***************************
                    iRetSQL = .execNonQuery(False)
                    ' Zero affected rows, as when no key reaches the count or AND removes nothing,
                    ' makes the result False. The work rows are then deleted, so the next run of
                    ' any slot starts from an empty work table.
                    If iRetSQL <= 0 Then blnRet = False

                    '***************************
                    '** 検索処理検索削除
                    '***************************
                    delSearch_Work(db)

                    '****************************
                Catch ex As SqlException
                    blnRet = False
                    Throw
                Catch ex As Exception
                    blnRet = False
                    Throw
                End Try
            End With
            Return blnRet

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 処理群　検索処理結果表示
    ''' </summary>
    ''' <param name="db">データベースアクセスクラス</param>
    ''' <param name="iSearch_No">検索No</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function addResultDsp(ByVal db As clsDB, ByVal iSearch_No As Integer) As Boolean
        ' Used only by a normal search; the display row is created fresh, so START_DT marks this
        ' run.
        log(clsSysMst.logLevel.logDBG, "addResultDsp", "検索処理結果表示作成")
        Dim iRetSQL As Integer = 0

        Try
            With db
                ' Deleting the slot's display row first lets the INSERT below succeed when an
                ' earlier run already left a row for this user and slot.
                Try
                    '削除
                    delResult_Dsp(db, iSearch_No)

                    ' These three counts are read after setResultInfo has written the slot's rows
                    ' in this same transaction, so they describe the new result.
                    Dim nPatientNum As Integer = getBasicInfoSu(db, iSearch_No)
                    Dim nMngItemNum As Integer = getMngItemInfoSu(db, iSearch_No)
                    Dim nLendNum As Integer = getLendInfoSu(db, iSearch_No)
                    Dim nPatientFlg As Integer = ENUM_Flag.Flag_Off
                    Dim nMngItemFlg As Integer = ENUM_Flag.Flag_Off

                    ' The flags depend on which tabs are in use. Tab 2 in use leaves both Off;
                    ' otherwise tab 1 in use sets MNGITEM_FLG, and with neither in use PATIENT_FLG
                    ' is set.
                    If fLSR000C010(2) Then
                    Else
                        If fLSR000C010(1) Then
                            nMngItemFlg = ENUM_Flag.Flag_On
                        Else
                            nPatientFlg = ENUM_Flag.Flag_On
                        End If
                    End If

                    '**************************
                    '**DB アクセス：INSERT INTO
                    '**************************
                    .setSQL("INSERT INTO LTT_RESULT_DSP ( " & _
                            " USER_CD, " & _
                            " SEARCH_NO, " & _
                            " START_DT, " & _
                            " END_DT, " & _
                            " PATIENT_NUM, " & _
                            " MNGITEM_NUM, " & _
                            " LEND_NUM, " & _
                            " PATIENT_FLG, " & _
                            " MNGITEM_FLG, " & _
                            " LASTUPDUSER_CD, " & _
                            " LASTUPD_DT " & _
                            ") VALUES ( " & _
                            "@USER_CD, @SEARCH_NO, @LASTUPD_DT, @LASTUPD_DT, @PATIENT_NUM, " & _
                            "@MNGITEM_NUM, @LEND_NUM, @PATIENT_FLG, @MNGITEM_FLG, @LASTUPDUSER_CD, @LASTUPD_DT )", False)

                    '***************************************
                    'パラメータ設定
                    .setParam("@USER_CD", clsDB.Enum_dbType.STRING)
                    .setVal("@USER_CD", _userID)
                    .setParam("@SEARCH_NO", clsDB.Enum_dbType.INTEGER)
                    .setVal("@SEARCH_NO", iSearch_No)
                    .setParam("@PATIENT_NUM", clsDB.Enum_dbType.INTEGER)
                    .setVal("@PATIENT_NUM", nPatientNum)
                    .setParam("@MNGITEM_NUM", clsDB.Enum_dbType.INTEGER)
                    .setVal("@MNGITEM_NUM", nMngItemNum)
                    .setParam("@LEND_NUM", clsDB.Enum_dbType.INTEGER)
                    .setVal("@LEND_NUM", nLendNum)
                    .setParam("@PATIENT_FLG", clsDB.Enum_dbType.INTEGER)
                    .setVal("@PATIENT_FLG", nPatientFlg)
                    .setParam("@MNGITEM_FLG", clsDB.Enum_dbType.INTEGER)
                    .setVal("@MNGITEM_FLG", nMngItemFlg)
                    .setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                    .setVal("@LASTUPDUSER_CD", _userID)
                    ' START_DT and END_DT both take @LASTUPD_DT, so a fresh slot starts and ends
                    ' at the same moment; later AND or OR runs move only END_DT.
                    .setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
                    .setVal("@LASTUPD_DT", Now)

                    '***************************
                    '追加されない場合は０
                    iRetSQL = .execNonQuery(False)

                    ' Returns True whether or not a row was inserted, because iRetSQL is not
                    ' checked.
                    Return True
                Catch ex As SqlException
                    Throw
                Catch ex As Exception
                    Throw
                End Try
            End With
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 処理群　検索処理結果表示更新
    ''' </summary>
    ''' <param name="db">データベースアクセスクラス</param>
    ''' <param name="iSearch_No">検索No</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function updResultDsp(ByVal db As clsDB, ByVal iSearch_No As Integer) As Boolean
        ' Used by AND and OR. It rewrites the counts, flags and END_DT of the slot's existing
        ' display row, leaving START_DT as first stored.
        log(clsSysMst.logLevel.logDBG, "updResultDsp", "検索処理結果表示更新")
        Dim iRetSQL As Integer = 0

        Try
            With db
                Try
                    ' The counts are re-read from LTT_RESULT_INFO after setResultInfo has narrowed
                    ' or widened it, so they match the combined result.
                    Dim nPatientNum As Integer = getBasicInfoSu(db, iSearch_No)
                    Dim nMngItemNum As Integer = getMngItemInfoSu(db, iSearch_No)
                    Dim nLendNum As Integer = getLendInfoSu(db, iSearch_No)
                    Dim nPatientFlg As Integer = ENUM_Flag.Flag_Off
                    Dim nMngItemFlg As Integer = ENUM_Flag.Flag_Off

                    ' The same flag rule as in addResultDsp, driven by the tabs in use for this
                    ' AND or OR step, not for the original search.
                    If fLSR000C010(2) Then
                    Else
                        If fLSR000C010(1) Then
                            nMngItemFlg = ENUM_Flag.Flag_On
                        Else
                            nPatientFlg = ENUM_Flag.Flag_On
                        End If
                    End If

                    '**************************
                    '**DB アクセス：UPDATE
                    '**************************
                    .setSQL("UPDATE LTT_RESULT_DSP SET " & _
                                        " END_DT = @LASTUPD_DT, " & _
                                        " PATIENT_NUM = @PATIENT_NUM, " & _
                                        " MNGITEM_NUM = @MNGITEM_NUM, " & _
                                        " LEND_NUM = @LEND_NUM, " & _
                                        " PATIENT_FLG = @PATIENT_FLG, " & _
                                        " MNGITEM_FLG = @MNGITEM_FLG, " & _
                                        " LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                                        " LASTUPD_DT = @LASTUPD_DT" & _
                            " WHERE USER_CD = @USER_CD " & _
                            "  AND SEARCH_NO = @SEARCH_NO", False)

                    '***************************************
                    'パラメータ設定
                    .setParam("@USER_CD", clsDB.Enum_dbType.STRING)
                    .setVal("@USER_CD", _userID)
                    .setParam("@SEARCH_NO", clsDB.Enum_dbType.INTEGER)
                    .setVal("@SEARCH_NO", iSearch_No)
                    .setParam("@PATIENT_NUM", clsDB.Enum_dbType.INTEGER)
                    .setVal("@PATIENT_NUM", nPatientNum)
                    .setParam("@MNGITEM_NUM", clsDB.Enum_dbType.INTEGER)
                    .setVal("@MNGITEM_NUM", nMngItemNum)
                    .setParam("@LEND_NUM", clsDB.Enum_dbType.INTEGER)
                    .setVal("@LEND_NUM", nLendNum)
                    .setParam("@PATIENT_FLG", clsDB.Enum_dbType.INTEGER)
                    .setVal("@PATIENT_FLG", nPatientFlg)
                    .setParam("@MNGITEM_FLG", clsDB.Enum_dbType.INTEGER)
                    .setVal("@MNGITEM_FLG", nMngItemFlg)
                    .setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                    .setVal("@LASTUPDUSER_CD", _userID)
                    ' Gives END_DT and LASTUPD_DT the current time, while START_DT is absent from
                    ' the SET list and keeps the first search's time.
                    .setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
                    .setVal("@LASTUPD_DT", Now)

                    '***************************
                    '更新されない場合は０
                    iRetSQL = .execNonQuery(False)

                    ' Returns True even when no row matched the user and slot. chkInput has
                    ' already required the slot's label to show a nonzero patient count.
                    Return True
                Catch ex As SqlException
                    Throw
                Catch ex As Exception
                    Throw
                End Try
            End With
        Catch ex As Exception
            Throw
        End Try
    End Function


    ''' <summary>
    ''' 処理群　検索処理結果表示２
    ''' </summary>
    ''' <param name="db">データベースアクセスクラス</param>
    ''' <param name="iSearch_No">検索No</param>
    ''' <param name="sqlWhere">検索条件内容</param>
    ''' <remarks></remarks>
    Private Sub addResultDsp2(ByVal db As clsDB, ByVal iSearch_No As Integer, ByVal sqlWhere As List(Of clsLSR000COut.clsSQLWHERE))
        ' Records the condition entries behind the slot's current result, for later display.
        log(clsSysMst.logLevel.logDBG, "addResultDsp2", "検索処理結果表示２作成")
        Dim iRetSQL As Integer = 0

        Try
            With db
                ' Replaces the slot's condition records: the old rows are deleted, then one row is
                ' inserted per SQLWHERE entry. An empty list leaves the slot with no records.
                Try
                    '削除
                    delResult_Dsp2(db, iSearch_No)

                    '**************************
                    '**DB アクセス：INSERT INTO
                    '**************************
                    For Each csw As clsLSR000COut.clsSQLWHERE In sqlWhere
                        ' The statement and every parameter are set again on each pass of the
                        ' loop, so no value carries over from the previous entry.
                        .setSQL("INSERT INTO LTT_RESULT_DSP2 ( " & _
                         " USER_CD, " & _
                         " SEARCH_NO, " & _
                         " SERIAL_NO, " & _
                         " SCREEN_CD, " & _
                         " CTRL_CD, " & _
                         " CTRL_VAL, " & _
                         " LASTUPDUSER_CD, " & _
                         " LASTUPD_DT " & _
                         ") VALUES ( " & _
                         "@USER_CD, @SEARCH_NO, @SERIAL_NO, @SCREEN_CD, @CTRL_CD, @CTRL_VAL, @LASTUPDUSER_CD, @LASTUPD_DT )", False)

                        '***************************************
                        'パラメータ設定
                        .setParam("@USER_CD", clsDB.Enum_dbType.STRING)
                        .setVal("@USER_CD", _userID)
                        .setParam("@SEARCH_NO", clsDB.Enum_dbType.INTEGER)
                        .setVal("@SEARCH_NO", iSearch_No)
                        .setParam("@SERIAL_NO", clsDB.Enum_dbType.INTEGER)
                        ' Each entry's own SERIAL_NO goes into the row, so entries with the same
                        ' serial for one user and slot would collide on insert.
                        .setVal("@SERIAL_NO", csw.SERIAL_NO)
                        .setParam("@SCREEN_CD", clsDB.Enum_dbType.STRING)
                        ' FORM_NM, FIELD_NM and FIELD_VAL are stored under the column names
                        ' SCREEN_CD, CTRL_CD and CTRL_VAL.
                        .setVal("@SCREEN_CD", csw.FORM_NM)
                        .setParam("@CTRL_CD", clsDB.Enum_dbType.STRING)
                        .setVal("@CTRL_CD", csw.FIELD_NM)
                        .setParam("@CTRL_VAL", clsDB.Enum_dbType.STRING)
                        .setVal("@CTRL_VAL", csw.FIELD_VAL)
                        .setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                        .setVal("@LASTUPDUSER_CD", _userID)
                        .setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
                        .setVal("@LASTUPD_DT", Now)

                        '***************************
                        '追加されない場合は０
                        iRetSQL = .execNonQuery(False)
                    Next
                Catch ex As SqlException
                    Throw
                Catch ex As Exception
                    Throw
                End Try
            End With
        Catch ex As Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' 処理群　検索処理検索内容情報
    ''' </summary>
    ''' <param name="db">データベースアクセスクラス</param>
    ''' <param name="iSearch_No">検索No</param>
    ''' <param name="SEARCH_CNT_INFO">検索内容情報SQL</param>
    ''' <remarks></remarks>
    Private Sub addSearchCntInfo(ByVal db As clsDB, ByVal iSearch_No As Integer, ByVal SEARCH_CNT_INFO As List(Of clsLSR000COut.clsSEARCH_CNT_INFO))
        ' Stores, for this slot, the SQL text and content of each condition that produced its
        ' current result.
        log(clsSysMst.logLevel.logDBG, "addSearchCntInfo", "検索処理検索内容情報作成")
        Dim iRetSQL As Integer = 0

        Try
            With db
                ' Deleting the slot's rows first makes this a replacement, matching addResultDsp2.
                Try
                    '検索内容情報削除
                    delSearch_Cnt_Info(db, iSearch_No)

                    '**************************
                    '**DB アクセス：INSERT INTO
                    '**************************
                    For Each csw As clsLSR000COut.clsSEARCH_CNT_INFO In SEARCH_CNT_INFO
                        ' One row is written per SEARCH_CNT_INFO entry, keyed by user, slot and
                        ' the entry's SERIAL_NO and carrying its table code.
                        .setSQL("INSERT INTO LTT_SEARCH_CNT_INFO ( " & _
                                 " USER_CD, " & _
                                 " SEARCH_NO, " & _
                                 " SERIAL_NO, " & _
                                 " TABLE_CD, " & _
                                 " SQL_SNT, " & _
                                 " SQL_CNT, " & _
                                 " LASTUPDUSER_CD, " & _
                                 " LASTUPD_DT " & _
                                 ") VALUES ( " & _
                                 "@USER_CD, @SEARCH_NO, @SERIAL_NO, @TABLE_CD, @SQL_SNT, @SQL_CNT, @LASTUPDUSER_CD, @LASTUPD_DT )", False)

                        '***************************************
                        'パラメータ設定
                        .setParam("@USER_CD", clsDB.Enum_dbType.STRING)
                        .setVal("@USER_CD", _userID)
                        .setParam("@SEARCH_NO", clsDB.Enum_dbType.INTEGER)
                        .setVal("@SEARCH_NO", iSearch_No)
                        .setParam("@SERIAL_NO", clsDB.Enum_dbType.INTEGER)
                        ' SERIAL_NO and TABLE_CD are passed as strings to INTEGER parameters, and
                        ' setVal is left to convert them.
                        .setVal("@SERIAL_NO", csw.SERIAL_NO.ToString)
                        .setParam("@TABLE_CD", clsDB.Enum_dbType.INTEGER)
                        .setVal("@TABLE_CD", csw.TABLE_CD.ToString)
                        .setParam("@SQL_SNT", clsDB.Enum_dbType.STRING)
                        .setVal("@SQL_SNT", csw.SQL_SNT)
                        .setParam("@SQL_CNT", clsDB.Enum_dbType.STRING)
                        .setVal("@SQL_CNT", csw.SQL_CNT)
                        .setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                        .setVal("@LASTUPDUSER_CD", _userID)
                        .setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
                        .setVal("@LASTUPD_DT", Now)

                        '***************************
                        '追加されない場合は０
                        iRetSQL = .execNonQuery(False)
                    Next

                Catch ex As SqlException
                    Throw
                Catch ex As Exception
                    Throw
                End Try
            End With
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 基本情報数取得
    ''' </summary>
    ''' <param name="db">データベースアクセスクラス</param>
    ''' <param name="iSearch_No">検索No</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getBasicInfoSu(ByVal db As clsDB, ByVal iSearch_No As Integer) As Integer
        ' Gives the distinct patient count shown in the slot's patient-count label and stored as
        ' PATIENT_NUM.
        log(clsSysMst.logLevel.logDBG, "getBasicInfoSu", "患者数取得")
        Dim iRet As Integer = 0
        Dim Rows As New ArrayList()
        Try
            With db
                Try
                    ' The inner GROUP BY collapses each patient's item and lend rows into one. For
                    ' example, rows for P1, P1 and P2 give 2.
                    .setSQL("SELECT ISNULL(COUNT(RI.PATIENT_NO), 0) AS RCOUNT " & _
                            "FROM ( " & _
                            "SELECT PATIENT_NO " & _
                            "FROM LTT_RESULT_INFO " & _
                            "WHERE USER_CD = @USER_CD " & _
                            "  AND SEARCH_NO = @SEARCH_NO " & _
                            "GROUP BY PATIENT_NO " & _
                            ") RI", False)
                    .setParam("@USER_CD", clsDB.Enum_dbType.STRING)
                    .setVal("@USER_CD", _userID)
                    .setParam("@SEARCH_NO", clsDB.Enum_dbType.INTEGER)
                    .setVal("@SEARCH_NO", iSearch_No)

                    ' execQuery maps each result row to datLSR010F010_COUNT and fills Rows with
                    ' them.
                    iRet = .execQuery(GetType(datLSR010F010_COUNT), Rows, True)

                    ' No rows, a non-positive return from execQuery or a Nothing list all give 0
                    ' instead of an error.
                    If iRet <= 0 OrElse Rows Is Nothing OrElse _
                        0 >= Rows.Count Then
                        iRet = 0
                    Else
                        iRet = CType(Rows(0), datLSR010F010_COUNT).RCOUNT
                    End If
                Catch ex As SqlException
                    Throw
                Catch ex As Exception
                    Throw
                End Try
                Return iRet
            End With
        Catch ex As Exception
            Throw
        Finally
            ' Rows is cleared in Finally after Return iRet has already been evaluated, so the
            ' returned count is unaffected.
            Rows = Nothing
        End Try

    End Function

    ''' <summary>
    ''' 管理物数取得
    ''' </summary>
    ''' <param name="db">データベースアクセスクラス</param>
    ''' <param name="iSearch_No">検索No</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getMngItemInfoSu(ByVal db As clsDB, ByVal iSearch_No As Integer) As Integer
        ' Gives the managed-item count shown in the slot's second count label and stored as
        ' MNGITEM_NUM.
        log(clsSysMst.logLevel.logDBG, "getMngItemInfoSu", "管理物数取得")
        Dim iRet As Integer = 0
        Dim Rows As New ArrayList()
        Try
            With db
                Try
                    ' Counts distinct (patient, item code, serial) triples, skipping rows whose
                    ' MNGITEM_CD is '0'. For example, (P1,'0'), (P1,'M1',1) and (P1,'M1',1, lend
                    ' 5) give 1.
                    .setSQL("SELECT ISNULL(COUNT(RI.PATIENT_NO), 0) AS RCOUNT " & _
                            "FROM ( " & _
                            "SELECT PATIENT_NO, MNGITEM_CD, SERIAL_NO " & _
                            "FROM LTT_RESULT_INFO " & _
                            "WHERE USER_CD = @USER_CD " & _
                            "  AND SEARCH_NO = @SEARCH_NO " & _
                            "  AND MNGITEM_CD <> '0' " & _
                            "GROUP BY PATIENT_NO, MNGITEM_CD, SERIAL_NO " & _
                            ") RI", False)
                    .setParam("@USER_CD", clsDB.Enum_dbType.STRING)
                    .setVal("@USER_CD", _userID)
                    .setParam("@SEARCH_NO", clsDB.Enum_dbType.INTEGER)
                    .setVal("@SEARCH_NO", iSearch_No)

                    ' Same mapping and empty-result handling as getBasicInfoSu.
                    iRet = .execQuery(GetType(datLSR010F010_COUNT), Rows, True)

                    If iRet <= 0 OrElse Rows Is Nothing OrElse _
                        0 >= Rows.Count Then
                        iRet = 0
                    Else
                        iRet = CType(Rows(0), datLSR010F010_COUNT).RCOUNT
                    End If
                Catch ex As SqlException
                    Throw
                Catch ex As Exception
                    Throw
                End Try
                Return iRet
            End With
        Catch ex As Exception
            Throw
        Finally
            Rows = Nothing
        End Try

    End Function

    ''' <summary>
    ''' 貸出数取得
    ''' </summary>
    ''' <param name="db">データベースアクセスクラス</param>
    ''' <param name="iSearch_No">検索No</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getLendInfoSu(ByVal db As clsDB, ByVal iSearch_No As Integer) As Integer
        ' Gives LEND_NUM, which is stored in the display row but has no label on this screen.
        log(clsSysMst.logLevel.logDBG, "getLendInfoSu", "貸出数取得")
        Dim iRet As Integer = 0
        Dim Rows As New ArrayList()
        Try
            With db
                Try
                    ' Counts distinct full keys whose LENDSERIAL_NO is not 0. With the three
                    ' example rows used for managed items, the result is 1.
                    .setSQL("SELECT ISNULL(COUNT(RI.PATIENT_NO), 0) AS RCOUNT " & _
                            "FROM ( " & _
                            "SELECT PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO " & _
                            "FROM LTT_RESULT_INFO " & _
                            "WHERE USER_CD = @USER_CD " & _
                            "  AND SEARCH_NO = @SEARCH_NO " & _
                            "  AND LENDSERIAL_NO <> 0 " & _
                            "GROUP BY PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO " & _
                            ") RI", False)
                    .setParam("@USER_CD", clsDB.Enum_dbType.STRING)
                    .setVal("@USER_CD", _userID)
                    .setParam("@SEARCH_NO", clsDB.Enum_dbType.INTEGER)
                    .setVal("@SEARCH_NO", iSearch_No)

                    iRet = .execQuery(GetType(datLSR010F010_COUNT), Rows, True)

                    If iRet <= 0 OrElse Rows Is Nothing OrElse _
                        0 >= Rows.Count Then
                        iRet = 0
                    Else
                        iRet = CType(Rows(0), datLSR010F010_COUNT).RCOUNT
                    End If
                Catch ex As SqlException
                    Throw
                Catch ex As Exception
                    Throw
                End Try
                Return iRet
            End With
        Catch ex As Exception
            Throw
        Finally
            Rows = Nothing
        End Try

    End Function

    ''' <summary>
    ''' LTW_検索処理検索　削除
    ''' </summary>
    ''' <param name="db">データベースアクセスクラス</param>
    ''' <remarks></remarks>
    Private Sub delSearch_Work(ByVal db As clsDB)
        ' Keyed by user only, not by slot, because the work table holds one run at a time.
        ' searchData calls this before filling it and setResultInfo after folding it.
        log(clsSysMst.logLevel.logDBG, "delSearch_Work", "検索処理検索　削除")
        Dim iRetSQL As Integer = 0
        Try
            With db
                Try
                    .setSQL("DELETE FROM LTW_SEARCH_WORK " & _
                            "WHERE USER_CD = @USER_CD", False)

                    '***************************************
                    'パラメータ設定
                    .setParam("@USER_CD", clsDB.Enum_dbType.STRING)
                    .setVal("@USER_CD", _userID)

                    iRetSQL = .execNonQuery(False)

                Catch ex As SqlException
                    Throw
                Catch ex As Exception
                    Throw
                End Try
            End With
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' LTT_検索処理結果情報　削除
    ''' </summary>
    ''' <param name="db">データベースアクセスクラス</param>
    ''' <param name="iSearch_No">検索No</param>
    ''' <remarks></remarks>
    Private Sub delResult_Info(ByVal db As clsDB, ByVal iSearch_No As Integer)
        ' Called by the clear button and by a normal search. AND and OR keep these rows and edit
        ' them in setResultInfo.
        log(clsSysMst.logLevel.logDBG, "delResult_Info", "検索処理結果情報　削除")
        Dim iRetSQL As Integer = 0
        Try
            With db
                Try
                    ' Removes every key stored for this user and slot, whatever its lend or item
                    ' values.
                    .setSQL("DELETE FROM LTT_RESULT_INFO " & _
                                 "WHERE USER_CD = @USER_CD " & _
                                        "  AND SEARCH_NO = @SEARCH_NO", False)

                    '***************************************
                    'パラメータ設定
                    .setParam("@USER_CD", clsDB.Enum_dbType.STRING)
                    .setVal("@USER_CD", _userID)
                    .setParam("@SEARCH_NO", clsDB.Enum_dbType.INTEGER)
                    .setVal("@SEARCH_NO", iSearch_No)

                    iRetSQL = .execNonQuery(False)

                Catch ex As SqlException
                    Throw
                Catch ex As Exception
                    Throw
                End Try
            End With
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' LTT_検索処理結果表示　削除
    ''' </summary>
    ''' <param name="db">データベースアクセスクラス</param>
    ''' <param name="iSearch_No">検索No</param>
    ''' <remarks></remarks>
    Private Sub delResult_Dsp(ByVal db As clsDB, ByVal iSearch_No As Integer)
        ' Called by the clear button and by addResultDsp before it reinserts; updResultDsp changes
        ' the row in place instead.
        log(clsSysMst.logLevel.logDBG, "delResult_Dsp", "検索処理結果表示　削除")
        Dim iRetSQL As Integer = 0
        Try
            With db
                Try
                    .setSQL("DELETE FROM LTT_RESULT_DSP " & _
                                 "WHERE USER_CD = @USER_CD " & _
                                        "  AND SEARCH_NO = @SEARCH_NO", False)

                    '***************************************
                    'パラメータ設定
                    .setParam("@USER_CD", clsDB.Enum_dbType.STRING)
                    .setVal("@USER_CD", _userID)
                    .setParam("@SEARCH_NO", clsDB.Enum_dbType.INTEGER)
                    .setVal("@SEARCH_NO", iSearch_No)

                    iRetSQL = .execNonQuery(False)

                Catch ex As SqlException
                    Throw
                Catch ex As Exception
                    Throw
                End Try
            End With
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' LTT_検索処理結果表示２　削除
    ''' </summary>
    ''' <param name="db">データベースアクセスクラス</param>
    ''' <param name="iSearch_No">検索No</param>
    ''' <remarks></remarks>
    Private Sub delResult_Dsp2(ByVal db As clsDB, ByVal iSearch_No As Integer)
        ' Called by the clear button and by addResultDsp2 before it writes the new condition
        ' records.
        log(clsSysMst.logLevel.logDBG, "delResult_Dsp2", "検索処理結果表示２　削除")
        Dim iRetSQL As Integer = 0
        Try
            With db
                Try
                    .setSQL("DELETE FROM LTT_RESULT_DSP2 " & _
                                 "WHERE USER_CD = @USER_CD " & _
                                        "  AND SEARCH_NO = @SEARCH_NO", False)

                    '***************************************
                    'パラメータ設定
                    .setParam("@USER_CD", clsDB.Enum_dbType.STRING)
                    .setVal("@USER_CD", _userID)
                    .setParam("@SEARCH_NO", clsDB.Enum_dbType.INTEGER)
                    .setVal("@SEARCH_NO", iSearch_No)

                    iRetSQL = .execNonQuery(False)

                Catch ex As SqlException
                    Throw
                Catch ex As Exception
                    Throw
                End Try
            End With
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' LTT_検索処理検索内容情報　削除
    ''' </summary>
    ''' <param name="db">データベースアクセスクラス</param>
    ''' <param name="iSearch_No">検索No</param>
    ''' <remarks></remarks>
    Private Sub delSearch_Cnt_Info(ByVal db As clsDB, ByVal iSearch_No As Integer)
        ' Called by the clear button and by addSearchCntInfo before it writes the new SQL records.
        log(clsSysMst.logLevel.logDBG, "delSearch_Cnt_Info", "検索処理検索内容情報　削除")
        Dim iRetSQL As Integer = 0
        Try
            With db
                Try
                    .setSQL("DELETE FROM LTT_SEARCH_CNT_INFO " & _
                                 "WHERE USER_CD = @USER_CD " & _
                                        "  AND SEARCH_NO = @SEARCH_NO", False)

                    '***************************************
                    'パラメータ設定
                    .setParam("@USER_CD", clsDB.Enum_dbType.STRING)
                    .setVal("@USER_CD", _userID)
                    .setParam("@SEARCH_NO", clsDB.Enum_dbType.INTEGER)
                    .setVal("@SEARCH_NO", iSearch_No)

                    iRetSQL = .execNonQuery(False)

                Catch ex As SqlException
                    Throw
                Catch ex As Exception
                    Throw
                End Try
            End With
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' コントロールのテキストに値設定
    ''' </summary>
    ''' <param name="strCtlName">コントロール名</param>
    ''' <param name="strText">設定するテキスト</param>
    ''' <remarks></remarks>
    Private Sub setControlText(ByVal strCtlName As String, ByVal strText As String)
        ' Lets setDspCnt address labels by the names held in its string arrays.
        log(clsSysMst.logLevel.logDBG, "setControlText", "コントロールのテキストに値設定")
        Try
            ' The True argument searches nested containers too. A name with no match is ignored,
            ' and when several controls match, only the first is set.
            Dim ctls() As Control = Me.Controls.Find(strCtlName, True)
            If ctls.Length > 0 Then
                ctls(0).Text = strText
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' フォームを閉じる
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub closeForm()
        ' Closing raises FormClosing, where the start status is released and the child forms are
        ' disposed.
        log(clsSysMst.logLevel.logDBG, "closeForm", "フォームを閉じる")
        Try
            Me.Close()
        Catch ex As Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' データ受取
    ''' </summary>
    ''' <param name="ret">フォーム戻り区分</param>
    ''' <param name="de">制御情報</param>
    ''' <remarks></remarks>
    Public Overrides Sub rcvData(ByVal ret As XCM.frmBase.Enum_FormReturn, ByVal de As System.Collections.DictionaryEntry)
        ' Receives replies from child forms and routes them by the key in de.
        log(clsSysMst.logLevel.logDBG, "rcvData", "子画面処理後の処理")
        Try
            ' A reply from the condition form (key C_LSR010F020_ID) with OK replaces the current
            ' conditions with the condition whose number is in de.Value; any other result changes
            ' nothing. Every other key is passed to the condition control, if it exists.
            Select Case de.Key.ToString
                Case C_LSR010F020_ID
                    If ret = Enum_FormReturn.OK Then
                        ' Clearing first means the chosen condition is loaded alone rather than
                        ' merged into the conditions on screen.
                        fLSR000C010.Clear()
                        fLSR000C010.setCondition(CInt(de.Value))
                    End If
                Case Else
                    ' The null check guards replies arriving after FormClosing has already set the
                    ' field to Nothing.
                    If Not fLSR000C010 Is Nothing Then
                        fLSR000C010.rcvData(ret, de)
                    End If
            End Select

            ' The base handler runs for every reply, after routing.
            MyBase.rcvData()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' F10キー押下処理
    ''' </summary>
    Public Overrides Function F10KeyProc() As Boolean
        ' F10 moves through the condition control's tabs.
        log(clsSysMst.logLevel.logNML, "F10KeyProc", "Ｆ１０キー押下処理")
        Try
            ' Cycles the tabs and wraps at the end. With 4 tabs, index 1 moves to 2 and index 3
            ' wraps to 0.
            If fLSR000C010.tab001LSR000C010.SelectedIndex < fLSR000C010.tab001LSR000C010.TabPages.Count - 1 Then
                fLSR000C010.tab001LSR000C010.SelectedIndex += 1
            Else
                fLSR000C010.tab001LSR000C010.SelectedIndex = 0
            End If
            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' F12キー押下処理
    ''' </summary>
    Public Overrides Function F12KeyProc() As Boolean
        ' F12 closes the screen, the same as the end button.
        log(clsSysMst.logLevel.logNML, "F12KeyProc", "Ｆ１２キー押下処理")
        Try
            ' Turning off automatic validation before closing lets the form close even when the
            ' focused control holds a value that would fail validation.
            Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
            closeForm()
            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class

' Merges one patient number (the source, typed or picked in the first masked box) into another
' (the target, in the second box) across the hospital-history tables, and keeps each box's name
' label in step with its number. Each box stores its text when it gets focus, and its Validated
' handler looks the name up again only when that text has changed. A lookup child screen can also
' fill a box: it returns through rcvData, keyed by the screen ID it was opened with. UpdProc
' drives the merge: ChkData validates, the user confirms, and ChkUsePatient checks that no related
' patient is in use. UpdData then runs every database step in one transaction and rolls back at
' the first failure.
Imports XCM
Imports System.Windows.Forms

''' <summary>
''' The two screen-ID constants let rcvData tell which box a returning lookup belongs to.
''' plPATIENT_NO_Bfr and plPATIENT_NO_Aft hold each box's text as it was when focus arrived, so
''' Validated can skip the name query when nothing changed. cliXSP010F010 holds the most recently
''' built lookup screen and is shared by both button handlers and F1KeyProc.
''' </summary>
Public Class MAX090F010

    ''' <summary>退院処理選択画面へ渡す画面ID（統合元）</summary>
    Private Const CST_SHOW_XSP010F010_ID1 As String = "XSP010F010_1"

    ''' <summary>退院処理選択画面へ渡す画面ID（統合先）</summary>
    Private Const CST_SHOW_XSP010F010_ID2 As String = "XSP010F010_2"

    ''' <summary>使用状況チェック画面</summary>
    Private cliXSP010F010 As XSP.XSP010F010

    ''' <summary>患者番号（統合前）の1つ前の状態</summary>
    Private plPATIENT_NO_Bfr As String

    ''' <summary>患者番号（統合後）の1つ前の状態</summary>
    Private plPATIENT_NO_Aft As String

#Region "フォームロード"

    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <param name="sender">フォーム</param>
    ''' <param name="e">イベントクラス</param>
    Private Sub MAX090F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Nothing runs inside the Try below, so loading the screen only writes this log line.
        log(clsSysMst.logLevel.logNML, "MAX090F010_Load", "患者番号統合画面＿初期設定 Start")

        Try


        Catch ex As Exception
            ' On an exception during load, the error is shown first and then CancelProc is called
            ' to cancel the screen.
            ErrorProc(ex, True)
            Call CancelProc()
        End Try

    End Sub

    ''' <summary>
    ''' フォームクロースング
    ''' </summary>
    ''' <param name="sender">フォーム</param>
    ''' <param name="e">イベントクラス</param>
    ''' <remarks></remarks>
    Private Sub MAX090F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        log(clsSysMst.logLevel.logNML, "MAX090F010_FormClosing", "患者番号統合画面＿閉じる Start")

        Try

            ' Closing is handed to the base-form routine FormClosingProc with False; the Finally
            ' below runs whatever that routine does or throws.
            Call FormClosingProc(False)

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            ' The lookup screen reference and both stored box values are cleared in Finally, so
            ' they are reset even when FormClosingProc throws.
            cliXSP010F010 = Nothing
            plPATIENT_NO_Bfr = Nothing
            plPATIENT_NO_Aft = Nothing

        End Try

    End Sub

#End Region


#Region "選択ボタン"

    ''' <summary>
    ''' 統合元患者番号のボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn001MAX090F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn001MAX090F010.Click

        log(clsSysMst.logLevel.logNML, "btn001MAX090F010_Click", "統合元患者番号ボタンクリック Start")

        Try
            ' The wait cursor covers building and opening the lookup; Finally restores the default
            ' cursor even when an error is reported.
            Me.Cursor = Cursors.WaitCursor

            '使用状況チェック 
            cliXSP010F010 = New XSP.XSP010F010(CST_SHOW_XSP010F010_ID1, msk002MAX090F010.Name, XSP.XSP010F010.Enum_XSP010F010_Prd.Normal)
            ' The lookup is built with CST_SHOW_XSP010F010_ID1 and the source box's name. When it
            ' returns OK, rcvData sees that ID as the key and writes the chosen number into
            ' msk002MAX090F010 and the name into lbl003MAX090F010.
            nextForm(cliXSP010F010)
            ' Focus goes back to the source box, which fires its GotFocus handler and so records
            ' the box's current text as the value Validated will later compare against.
            msk002MAX090F010.Select()

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' 統合先患者番号のボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn005MAX090F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn005MAX090F010.Click

        log(clsSysMst.logLevel.logNML, "btn005MAX090F010_Click", "統合先患者番号ボタンクリック Start")

        Try
            Me.Cursor = Cursors.WaitCursor

            '使用状況チェック 
            cliXSP010F010 = New XSP.XSP010F010(CST_SHOW_XSP010F010_ID2, msk006MAX090F010.Name, XSP.XSP010F010.Enum_XSP010F010_Prd.Normal)
            ' This is the same flow as the source button but with ID2, so rcvData routes the
            ' result to the target box msk006MAX090F010 and its label lbl007MAX090F010.
            nextForm(cliXSP010F010)
            ' Returning focus to the target box records its current text through the target's
            ' GotFocus handler.
            msk006MAX090F010.Select()

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#End Region


#Region "統合前患者番号"

    ''' <summary>
    ''' 統合前患者番号のGotFocusイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub msk002MAX090F010_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles msk002MAX090F010.GotFocus

        log(clsSysMst.logLevel.logNML, "msk002MAX090F010_GotFocus", "患者番号（統合前）テキストボックスフォーカス Start")

        ' The text is stored as focus arrives; msk002MAX090F010_Validated compares against it, so
        ' leaving the box without editing does not query the database again.
        Try

            'Validatedとの関係でViewState必須
            plPATIENT_NO_Bfr = sender.Text

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' 統合前患者番号のValidatedイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub msk002MAX090F010_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles msk002MAX090F010.Validated

        log(clsSysMst.logLevel.logNML, "msk002MAX090F010_Validated", "患者番号（統合前）テキストボックスフォーカス移動 Start")

        Try

            Dim plPATIENT_NAME As String = Nothing

            ' The name is looked up only when the text differs from the stored value. Example: the
            ' box holds a number when focused and the user tabs out unchanged, so no query runs
            ' and the label keeps its value. If the user types a different number, GetPatientName
            ' runs and the label shows that name, or turns empty when no basic-info row exists;
            ' ChkData later reports that empty label as E0015.
            If plPATIENT_NO_Bfr <> sender.Text Then
                '患者氏名取得
                plPATIENT_NAME = GetPatientName(sender)
                lbl003MAX090F010.Text = plPATIENT_NAME
            End If

            '一つ前の情報を保持
            plPATIENT_NO_Bfr = sender.Text


        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub

#End Region


#Region "統合後患者番号"

    ''' <summary>
    ''' 統合後患者番号のGotFocusイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub msk006MAX090F010_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles msk006MAX090F010.GotFocus

        log(clsSysMst.logLevel.logNML, "msk006MAX090F010_GotFocus", "患者番号（統合後）テキストボックスフォーカス Start")

        ' This is the same stored value for the target box, which msk006MAX090F010_Validated
        ' compares against when focus leaves.
        Try

            'Validatedとの関係でViewState必須
            plPATIENT_NO_Aft = sender.Text

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' 統合後患者番号のValidatedイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub msk006MAX090F010_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles msk006MAX090F010.Validated

        log(clsSysMst.logLevel.logNML, "msk006MAX090F010_Validated", "患者番号（統合後）テキストボックスフォーカス移動 Start")

        Try

            Dim plPATIENT_NAME As String = Nothing

            ' This is the same change test as for the source box. The name goes to
            ' lbl007MAX090F010, and an empty result leaves that label blank, which makes ChkData
            ' raise E0015 for the target.
            If plPATIENT_NO_Aft <> sender.Text Then
                '患者氏名取得
                plPATIENT_NAME = GetPatientName(sender)
                lbl007MAX090F010.Text = plPATIENT_NAME
            End If
            '一つ前の情報を保持
            plPATIENT_NO_Aft = sender.Text

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub

#End Region


#Region "入力チェック"

    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ChkData() As Boolean
        log(clsSysMst.logLevel.logDBG, "ChkData", "入力チェック Start")
        ' The result starts False and becomes True only when validation passes and no error was
        ' queued, so every other way out means that no update may run.
        ChkData = False

        Try

            ' ValidateChildren runs each child's validation events, including the Validated
            ' handlers above, so both name labels are refreshed from the current box text before
            ' they are tested. If it returns False, nothing is queued, no error screen opens, and
            ' ChkData returns False.
            If Me.ValidateChildren Then

                ' --------
                ' 必須項目
                ' --------
                '
                '統合元患者番号
                If String.IsNullOrEmpty(msk002MAX090F010.Text) Then
                    ' An empty box queues the required-field error. A filled box whose label
                    ' stayed empty (no basic-info row found) queues the existence error instead,
                    ' so one box yields at most one of E0016 and E0015.
                    addErrList("E0016", msk002MAX090F010.Name, btn001MAX090F010.Text, btn001MAX090F010.Text, Nothing)    '必須入力エラー
                Else
                    If String.IsNullOrEmpty(lbl003MAX090F010.Text) Then
                        addErrList("E0015", msk002MAX090F010.Name, btn001MAX090F010.Text, btn001MAX090F010.Text, Nothing)    '患者番号存在エラー
                    End If
                End If
                '統合先患者番号
                If String.IsNullOrEmpty(msk006MAX090F010.Text) Then
                    ' The same pair of checks runs for the target box, keyed to msk006MAX090F010
                    ' and the target button's caption.
                    addErrList("E0016", msk006MAX090F010.Name, btn005MAX090F010.Text, btn005MAX090F010.Text, Nothing)    '必須入力エラー
                Else
                    If String.IsNullOrEmpty(lbl007MAX090F010.Text) Then
                        addErrList("E0015", msk006MAX090F010.Name, btn005MAX090F010.Text, btn005MAX090F010.Text, Nothing)    '患者番号存在エラー
                    End If
                End If

                '同じ患者番号ではない
                If msk002MAX090F010.Text = msk006MAX090F010.Text Then
                    ' Errors accumulate instead of stopping the checks. With both boxes empty,
                    ' each box gets E0016, and because two empty strings are equal, this E0021 is
                    ' queued as well.
                    addErrList("E0021", msk002MAX090F010.Name, "患者番号", "同じ患者番号", Nothing)        '新旧同じエラー
                End If

                '両方とも死亡情報がない
                If (ChkDead(msk002MAX090F010.Text) = 1 AndAlso ChkDead(msk006MAX090F010.Text) = 1) Then
                    ' ChkDead returns the MTI_DEATH row count for a number, or -1 when the query
                    ' fails. This correlation error is queued only when both counts are exactly 1;
                    ' for example, counts of 1 and 0 pass.
                    addErrList("E0003", msk002MAX090F010.Name, "患者番号", "両方とも死亡情報がある", "統合", Nothing)        '相関エラー
                End If

                '両方とも同じDPC情報がない
                If ChkDPC(msk002MAX090F010.Text, msk006MAX090F010.Text) > 0 Then
                    ' ChkDPC counts (HSP_DT, DEPT_CD, MODEL_YEAR) groups that occur more than once
                    ' among both patients' MTI_DPC rows taken together, and any such group queues
                    ' the error. A failed query returns -1, which is not greater than 0, so it
                    ' queues nothing.
                    addErrList("E0003", msk002MAX090F010.Name, "患者番号", "両方とも同じDPC情報がある", "統合", Nothing)        '相関エラー
                End If

                ' ----------------------
                ' エラーがあればエラー画面遷移
                ' ----------------------
                If getErrCount() > 0 Then
                    ' All queued errors are shown together on the error screen, and ChkData stays
                    ' False.
                    nextErrForm()
                Else
                    ChkData = True
                End If

            End If


        Catch ex As Exception
            ' Exceptions go up to UpdProc, which rethrows them in turn.
            Throw
        End Try

    End Function

#End Region


#Region "更新処理"

    ''' <summary>
    ''' データ更新処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function UpdData() As Boolean

        log(clsSysMst.logLevel.logDBG, "UpdData", "データ更新処理 Start")

        ' The function returns True only after the commit; every Exit Function below leaves it
        ' False.
        UpdData = False

        Dim rc As Integer = -1
        Try
            ' One connection carries the whole merge, and the transaction starts on it before the
            ' first write. All helper methods below receive this same db, so either all their
            ' writes commit together or none do.
            Using db As New clsDB(clsSysMst.ctlConfigData, False)
                Try
                    ' The order of the steps matters. The history renumbering must run while the
                    ' two patients still have different numbers, because it finds rows by patient
                    ' number plus old history number. After Upd_PATNO both patients would share
                    ' one number, and two stays numbered 1 could no longer be told apart.
                    ' Upd_NEW_XTI_BASICINFO reads the source's basic-info row, so it must run
                    ' before Del_XTI_BASICINFO deletes that row.
                    db.ctlTran(clsDB.Enum_TranCtl.tranStart)

                    '（事前処理）入退院歴番号を更新する
                    If Not Upd_HSP_HISTORY_NO_PRE(db) Then
                        ' Every failed step rolls back the whole transaction and returns False.
                        ' No partial merge is committed.
                        db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                        Exit Function
                    End If

                    '統合先の基本情報が存在しない場合、統合元の基本情報で更新する
                    If Not Upd_NEW_XTI_BASICINFO(db) Then
                        db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                        Exit Function
                    End If

                    '統合元の患者情報の基本情報を削除する
                    If Not Del_XTI_BASICINFO(db) Then
                        ' Del_XTI_BASICINFO treats zero deleted rows as a failure. A source
                        ' patient without a basic-info row therefore rolls back the whole merge at
                        ' this point.
                        db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                        Exit Function
                    End If

                    '統合元の患者情報の基本情報に患者単位の貸出物を削除する
                    If Not Del_MTI_LENDITM(db) Then
                        ' The source's patient-level lending rows (history number and CH number
                        ' both 0) are deleted rather than moved. This happens before Upd_PATNO
                        ' re-keys every remaining MTI_LENDITM and MTI_LEND row to the target.
                        db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                        Exit Function
                    End If

                    '統合元の患者情報の基本情報に患者単位の貸出を削除する
                    If Not Del_MTI_LEND(db) Then
                        db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                        Exit Function
                    End If

                    '統合元患者番号を統合先患者番号に置き換える
                    If Not Upd_PATNO(db, msk002MAX090F010.Text, msk006MAX090F010.Text) Then
                        ' From here on, the source's rows in the tables listed in Upd_PATNO carry
                        ' the target number. MTI_MED_COST_DETAILS is not in that list;
                        ' Upd_COST_SERIAL moves it next.
                        db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                        Exit Function
                    End If

                    '統合元患者の医療費明細連番を更新する
                    If Not Upd_COST_SERIAL(db) Then
                        db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                        Exit Function
                    End If

                    '入退院歴番号を更新する
                    If Not Upd_NEW_HSP_HISTORY_NO(db, msk006MAX090F010.Text) Then
                        ' The 10000 offset is removed only for the target number, which by now
                        ' also owns the source's history rows; a failure here also rolls back
                        ' everything done so far.
                        db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                        Exit Function
                    End If

                    '統合元の患者単位の貸出物を削除する
                    If Not Del_MTI_LENDITM(db) Then
                        ' The two lending deletes run a second time with the same source number
                        ' and the same filter; zero deleted rows is not a failure for either of
                        ' them.
                        db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                        Exit Function
                    End If

                    '統合元の患者単位の貸出を削除する
                    If Not Del_MTI_LEND(db) Then
                        db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                        Exit Function
                    End If

                    '貸出管理の管理物情報、貸出情報の統合をする
                    If Not Upd_LTI_LEND(db) Then
                        ' The lending-management merge runs last; like the other steps except
                        ' Del_XTI_BASICINFO, it fails only on a -1 return.
                        db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                        Exit Function
                    End If

                    db.ctlTran(clsDB.Enum_TranCtl.tranCom)
                    UpdData = True

                Catch ex As Exception
                    Throw
                Finally
                    ' This handles the path where an exception leaves the transaction open: the
                    ' transaction is rolled back here before Using disposes the connection, and
                    ' the exception is then rethrown to UpdProc.
                    If db.statTran() = True Then db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                End Try
            End Using
        Catch ex As Exception
            ' Exceptions from opening the connection or from the inner block reach UpdProc
            ' unchanged.
            Throw
        End Try

    End Function

    ''' <summary>
    ''' （事前処理）入退院歴番号を更新する
    ''' </summary>
    ''' <param name="db"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Upd_HSP_HISTORY_NO_PRE(ByRef db As clsDB) As Boolean

        log(clsSysMst.logLevel.logDBG, "Upd_HSP_HISTORY_NO_PRE", "入退院歴番号を更新する（事前処理） Start")

        Dim al As ArrayList                                 '入退院歴項目エンティティ

        ' The method gives every stay of both patients a temporary history number above 10000 in
        ' chronological order, so that Upd_NEW_HSP_HISTORY_NO can later subtract 10000 and leave
        ' one gap-free sequence under the target.
        Upd_HSP_HISTORY_NO_PRE = False

        Try
            ' 例：
            ' 既存データ
            'A001   5 入院中情報
            'A001   1 退院情報
            'A002   5 入院中情報
            'A002   1 退院情報
            'A003   5 入院中情報
            ' 患者番号をA002からA003に変更した場合、以下の更新をし、更新後に正規の入退院歴番号に戻す
            ' 更新後データ
            'A001   5 入院中情報
            'A001  10001 退院情報
            'A002  10001 入院中情報
            'A002   1 退院情報
            'A003  10001 入院中情報
            ' 暫定値に更新後、更新後データをもとに、入退院歴番号をふり直し
            ' 暫定値が入り乱れることによって、一旦表示されなくなっている人を復活させるため
            ' （例：A001にA002の情報が入っているため、A00210001の入院中情報は、入退院情報を作成しないと表示されない）

            Dim plIndex As Integer = 10001
            Dim rc As Integer = -1
            Dim mxIdx As Integer = 0                            'インデックス
            Dim foreach_Rec As datMAX090F010_GET_MTI_HSP_Rec    '入退院歴項目エンティティ
            Dim plPatientNo As String                           '患者番号
            Dim plHstNoOld As Integer                           '旧入退院歴番号

            ' The loop makes two passes over the stays of both patients. With mxIdx 0 it fetches
            ' discharged stays (OUT_HSP_DT set), ordered by admission date, then discharge date,
            ' then number; with mxIdx 1 it fetches stays still open. Every stay takes the next
            ' temporary number from 10001 upward, so discharged stays are numbered before open
            ' ones. Example: source #1 discharged first, target #1 discharged later and target #5
            ' still open become 10001, 10002 and 10003, and later 1, 2 and 3.
            Do
                '入退院歴取得
                al = New ArrayList
                ' Records for both patient numbers are fetched together before this pass's
                ' updates, and each record carries its own PATIENT_NO. The update below therefore
                ' targets the right patient even when both patients own the same history number.
                rc = GetMTI_HSP(db, msk002MAX090F010.Text, msk006MAX090F010.Text, mxIdx, al)
                If rc = -1 Then
                    ' When GetMTI_HSP returns -1, the method returns False and UpdData rolls back,
                    ' which also undoes any stays already renumbered in the first pass.
                    Exit Function
                End If

                '入退院歴番号更新
                For Each foreach_Rec In al
                    plPatientNo = foreach_Rec.PATIENT_NO        '現在の患者番号
                    plHstNoOld = foreach_Rec.HSP_HISTORY_NO     '現在の旧入退院歴番号
                    ' This call re-keys the stay in every history table at once;
                    ' Upd_HSP_HISTORY_NO returns the summed row count over those tables.
                    rc = Upd_HSP_HISTORY_NO(db, plPatientNo, plHstNoOld, plIndex)
                    ' A -1 from any table aborts with False, and UpdData then rolls back the
                    ' transaction.
                    If rc = -1 Then
                        Exit Function
                    ElseIf rc > 0 Then
                        ' The temporary number advances only when at least one row changed, so a
                        ' record that matched nothing leaves plIndex free for the next record.
                        plIndex = plIndex + 1
                    Else
                    End If
                Next

                ' mxIdx takes the values 0 and then 1, so both modes of GetMTI_HSP are processed
                ' exactly once.
                mxIdx = mxIdx + 1
            Loop While mxIdx <= 1
            Upd_HSP_HISTORY_NO_PRE = True
        Catch ex As Exception
            Throw
        Finally
            al = Nothing
        End Try

    End Function

    ''' <summary>
    ''' 統合先の基本情報が存在しない場合、統合元の基本情報で更新する
    ''' </summary>
    ''' <param name="db"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Upd_NEW_XTI_BASICINFO(ByRef db As clsDB) As Boolean

        log(clsSysMst.logLevel.logDBG, "Upd_NEW_XTI_BASICINFO", "統合先の基本情報が存在しない場合、統合元の基本情報で更新する Start")

        Dim daOld As DataTable = Nothing
        Dim daNew As DataTable = Nothing
        ' The method fills the target's XTI_BASICINFO row from both patients' rows; UpdData calls
        ' it before the source row is deleted.
        Upd_NEW_XTI_BASICINFO = False

        Try
            daOld = New DataTable
            daNew = New DataTable
            Dim xti_bsc As New clsXTI_BASICINFO

            Try
                ' Both rows are read through clsXTI_BASICINFO, which is not given the db object
                ' that holds the merge transaction.
                daOld = xti_bsc.getPatientOneRecDa(msk002MAX090F010.Text)
                daNew = xti_bsc.getPatientOneRecDa(msk006MAX090F010.Text)

                ' The target row is updated only when both patients have a basic-info row. When
                ' either lookup returns no rows, nothing is written and the method still returns
                ' True.
                If daOld.Rows.Count > 0 AndAlso daNew.Rows.Count > 0 Then

                    ' Every listed column of the target row is overwritten. The values follow
                    ' three rules below: SetValue for plain fields, "source if set and not 0" for
                    ' the flag fields, and earliest or latest for the visit dates.
                    db.setSQL(" UPDATE  XTI_BASICINFO " & _
                              " SET " & _
                              " PATIENT_NM = @PATIENT_NM, " & _
                              " PATIENT_KNM = @PATIENT_KNM, " & _
                              " PREVIOUS1_NM = @PREVIOUS1_NM, " & _
                              " PREVIOUS1_KNM = @PREVIOUS1_KNM, " & _
                              " PREVIOUS2_NM = @PREVIOUS2_NM, " & _
                              " PREVIOUS2_KNM = @PREVIOUS2_KNM, " & _
                              " GENDER_CD = @GENDER_CD, " & _
                              " BIRTH_DT = @BIRTH_DT, " & _
                              " BLOODTYPE_CD = @BLOODTYPE_CD, " & _
                              " RH_CD = @RH_CD, " & _
                              " BLOOD_TRAN_CHK = @BLOOD_TRAN_CHK, " & _
                              " RELATION_PATIENT_NO = @RELATION_PATIENT_NO, " & _
                              " SMOKING_CHK = @SMOKING_CHK, " & _
                              " SMOKING_START_AGE = @SMOKING_START_AGE, " & _
                              " SMOKING_END_AGE = @SMOKING_END_AGE, " & _
                              " SMOKING_COUNT = @SMOKING_COUNT, " & _
                              " SMOKING_AGE = @SMOKING_AGE, " & _
                              " DRINKING_CHK = @DRINKING_CHK, " & _
                              " PREGNANCY_CHK = @PREGNANCY_CHK, " & _
                              " PREGNANCY_COUNT = @PREGNANCY_COUNT, " & _
                              " CB_CHK = @CB_CHK, " & _
                              " CB_COUNT = @CB_COUNT, " & _
                              " MENARCHE_AGE = @MENARCHE_AGE, " & _
                              " MENOPAUSE_AGE = @MENOPAUSE_AGE, " & _
                              " REMARKS = @REMARKS, " & _
                              " FIRSTHSPVST_DT = @FIRSTHSPVST_DT, " & _
                              " LASTHSPVST_DT = @LASTHSPVST_DT, " & _
                              " LASTDEPT_CD = @LASTDEPT_CD, " & _
                              " LASTLEFTHSP_DT = @LASTLEFTHSP_DT, " & _
                              " NATIONALITY_CD = @NATIONALITY_CD, " & _
                              " DOMICILE_ADDRESS_CD = @DOMICILE_ADDRESS_CD, " & _
                              " DOMICILE_ADDRESS = @DOMICILE_ADDRESS, " & _
                              " CONTACT_PATIENT_NM = @CONTACT_PATIENT_NM, " & _
                              " CONTACT_RELATION = @CONTACT_RELATION, " & _
                              " CONTACT_ZIP_CD = @CONTACT_ZIP_CD, " & _
                              " CONTACT_TELNUMBER = @CONTACT_TELNUMBER, " & _
                              " CONTACT_ADDRESS = @CONTACT_ADDRESS, " & _
                              " NEW_REG_DT = @NEW_REG_DT, " & _
                              " DATA_CAPTURE_DT = @DATA_CAPTURE_DT," & _
                              "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
                              " WHERE PATIENT_NO = @PATIENT_NO")
                    db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                    db.setParam("@PATIENT_NM", clsDB.Enum_dbType.STRING)
                    db.setParam("@PATIENT_KNM", clsDB.Enum_dbType.STRING)
                    db.setParam("@PREVIOUS1_NM", clsDB.Enum_dbType.STRING)
                    db.setParam("@PREVIOUS1_KNM", clsDB.Enum_dbType.STRING)
                    db.setParam("@PREVIOUS2_NM", clsDB.Enum_dbType.STRING)
                    db.setParam("@PREVIOUS2_KNM", clsDB.Enum_dbType.STRING)
                    db.setParam("@GENDER_CD", clsDB.Enum_dbType.STRING)
                    db.setParam("@BIRTH_DT", clsDB.Enum_dbType.DATE)
                    db.setParam("@BLOODTYPE_CD", clsDB.Enum_dbType.STRING)
                    db.setParam("@RH_CD", clsDB.Enum_dbType.STRING)
                    db.setParam("@BLOOD_TRAN_CHK", clsDB.Enum_dbType.STRING)
                    db.setParam("@RELATION_PATIENT_NO", clsDB.Enum_dbType.STRING)
                    db.setParam("@SMOKING_CHK", clsDB.Enum_dbType.STRING)
                    db.setParam("@SMOKING_START_AGE", clsDB.Enum_dbType.INTEGER)
                    db.setParam("@SMOKING_END_AGE", clsDB.Enum_dbType.INTEGER)
                    db.setParam("@SMOKING_COUNT", clsDB.Enum_dbType.INTEGER)
                    db.setParam("@SMOKING_AGE", clsDB.Enum_dbType.INTEGER)
                    db.setParam("@DRINKING_CHK", clsDB.Enum_dbType.STRING)
                    db.setParam("@PREGNANCY_CHK", clsDB.Enum_dbType.STRING)
                    db.setParam("@PREGNANCY_COUNT", clsDB.Enum_dbType.INTEGER)
                    db.setParam("@CB_CHK", clsDB.Enum_dbType.STRING)
                    db.setParam("@CB_COUNT", clsDB.Enum_dbType.INTEGER)
                    db.setParam("@MENARCHE_AGE", clsDB.Enum_dbType.INTEGER)
                    db.setParam("@MENOPAUSE_AGE", clsDB.Enum_dbType.INTEGER)
                    db.setParam("@REMARKS", clsDB.Enum_dbType.STRING)
                    db.setParam("@FIRSTHSPVST_DT", clsDB.Enum_dbType.DATE)
                    db.setParam("@LASTHSPVST_DT", clsDB.Enum_dbType.DATE)
                    db.setParam("@LASTDEPT_CD", clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTLEFTHSP_DT", clsDB.Enum_dbType.DATE)
                    db.setParam("@NATIONALITY_CD", clsDB.Enum_dbType.STRING)
                    db.setParam("@DOMICILE_ADDRESS_CD", clsDB.Enum_dbType.STRING)
                    db.setParam("@DOMICILE_ADDRESS", clsDB.Enum_dbType.STRING)
                    db.setParam("@CONTACT_PATIENT_NM", clsDB.Enum_dbType.STRING)
                    db.setParam("@CONTACT_RELATION", clsDB.Enum_dbType.STRING)
                    db.setParam("@CONTACT_ZIP_CD", clsDB.Enum_dbType.STRING)
                    db.setParam("@CONTACT_TELNUMBER", clsDB.Enum_dbType.STRING)
                    db.setParam("@CONTACT_ADDRESS", clsDB.Enum_dbType.STRING)
                    db.setParam("@NEW_REG_DT", clsDB.Enum_dbType.DATE)
                    db.setParam("@DATA_CAPTURE_DT", clsDB.Enum_dbType.DATE)
                    db.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPD_DT", clsDB.Enum_dbType.STRING)

                    ' Only the target's row is rewritten; the source row is only read.
                    db.setVal("@PATIENT_NO", msk006MAX090F010.Text)

                    ' SetValue keeps the target's value and falls back to the source's value only
                    ' where the target's is empty. Example: an empty target REMARKS with a filled
                    ' source REMARKS gives the source text, and two filled values give the target
                    ' text.
                    SetValue(db, daOld, daNew, "@PATIENT_NM", "PATIENT_NM")
                    SetValue(db, daOld, daNew, "@PATIENT_KNM", "PATIENT_KNM")
                    SetValue(db, daOld, daNew, "@PREVIOUS1_NM", "PREVIOUS1_NM")
                    SetValue(db, daOld, daNew, "@PREVIOUS1_KNM", "PREVIOUS1_KNM")
                    SetValue(db, daOld, daNew, "@PREVIOUS2_NM", "PREVIOUS2_NM")
                    SetValue(db, daOld, daNew, "@PREVIOUS2_KNM", "PREVIOUS2_KNM")
                    SetValue(db, daOld, daNew, "@GENDER_CD", "GENDER_CD")
                    SetValue(db, daOld, daNew, "@BIRTH_DT", "BIRTH_DT")
                    SetValue(db, daOld, daNew, "@BLOODTYPE_CD", "BLOODTYPE_CD")
                    SetValue(db, daOld, daNew, "@RH_CD", "RH_CD")

                    SetValue(db, daOld, daNew, "@RELATION_PATIENT_NO", "RELATION_PATIENT_NO")
                    SetValue(db, daOld, daNew, "@SMOKING_START_AGE", "SMOKING_START_AGE")
                    SetValue(db, daOld, daNew, "@SMOKING_END_AGE", "SMOKING_END_AGE")
                    SetValue(db, daOld, daNew, "@SMOKING_COUNT", "SMOKING_COUNT")
                    SetValue(db, daOld, daNew, "@SMOKING_AGE", "SMOKING_AGE")
                    SetValue(db, daOld, daNew, "@PREGNANCY_COUNT", "PREGNANCY_COUNT")
                    SetValue(db, daOld, daNew, "@CB_COUNT", "CB_COUNT")
                    SetValue(db, daOld, daNew, "@MENARCHE_AGE", "MENARCHE_AGE")
                    SetValue(db, daOld, daNew, "@MENOPAUSE_AGE", "MENOPAUSE_AGE")

                    SetValue(db, daOld, daNew, "@REMARKS", "REMARKS")
                    SetValue(db, daOld, daNew, "@NATIONALITY_CD", "NATIONALITY_CD")
                    SetValue(db, daOld, daNew, "@DOMICILE_ADDRESS_CD", "DOMICILE_ADDRESS_CD")
                    SetValue(db, daOld, daNew, "@DOMICILE_ADDRESS", "DOMICILE_ADDRESS")
                    SetValue(db, daOld, daNew, "@CONTACT_PATIENT_NM", "CONTACT_PATIENT_NM")
                    SetValue(db, daOld, daNew, "@CONTACT_RELATION", "CONTACT_RELATION")
                    SetValue(db, daOld, daNew, "@CONTACT_ZIP_CD", "CONTACT_ZIP_CD")
                    SetValue(db, daOld, daNew, "@CONTACT_TELNUMBER", "CONTACT_TELNUMBER")
                    SetValue(db, daOld, daNew, "@CONTACT_ADDRESS", "CONTACT_ADDRESS")
                    SetValue(db, daOld, daNew, "@NEW_REG_DT", "NEW_REG_DT")
                    SetValue(db, daOld, daNew, "@DATA_CAPTURE_DT", "DATA_CAPTURE_DT")

                    ' Flag columns prefer the source when its value is non-empty and not 0, and
                    ' otherwise take the target's value. The string is compared with the number 0,
                    ' so VB compares it numerically. Example: source 1 and target 0 give 1; source
                    ' 0 and target 1 give the target's 1; an empty source gives the target's
                    ' value.
                    If Not String.IsNullOrEmpty(daOld.Rows(0)("BLOOD_TRAN_CHK").ToString) AndAlso daOld.Rows(0)("BLOOD_TRAN_CHK").ToString <> 0 Then
                        db.setVal("@BLOOD_TRAN_CHK", daOld.Rows(0)("BLOOD_TRAN_CHK").ToString)
                    Else
                        db.setVal("@BLOOD_TRAN_CHK", daNew.Rows(0)("BLOOD_TRAN_CHK").ToString)
                    End If

                    ' The smoking, drinking, pregnancy and CB flags below follow the same
                    ' source-first rule as BLOOD_TRAN_CHK.
                    If Not String.IsNullOrEmpty(daOld.Rows(0)("SMOKING_CHK").ToString) AndAlso daOld.Rows(0)("SMOKING_CHK").ToString <> 0 Then
                        db.setVal("@SMOKING_CHK", daOld.Rows(0)("SMOKING_CHK").ToString)
                    Else
                        db.setVal("@SMOKING_CHK", daNew.Rows(0)("SMOKING_CHK").ToString)
                    End If

                    If Not String.IsNullOrEmpty(daOld.Rows(0)("DRINKING_CHK").ToString) AndAlso daOld.Rows(0)("DRINKING_CHK").ToString <> 0 Then
                        db.setVal("@DRINKING_CHK", daOld.Rows(0)("DRINKING_CHK").ToString)
                    Else
                        db.setVal("@DRINKING_CHK", daNew.Rows(0)("DRINKING_CHK").ToString)
                    End If

                    If Not String.IsNullOrEmpty(daOld.Rows(0)("PREGNANCY_CHK").ToString) AndAlso daOld.Rows(0)("PREGNANCY_CHK").ToString <> 0 Then
                        db.setVal("@PREGNANCY_CHK", daOld.Rows(0)("PREGNANCY_CHK").ToString)
                    Else
                        db.setVal("@PREGNANCY_CHK", daNew.Rows(0)("PREGNANCY_CHK").ToString)
                    End If

                    If Not String.IsNullOrEmpty(daOld.Rows(0)("CB_CHK").ToString) AndAlso daOld.Rows(0)("CB_CHK").ToString <> 0 Then
                        db.setVal("@CB_CHK", daOld.Rows(0)("CB_CHK").ToString)
                    Else
                        db.setVal("@CB_CHK", daNew.Rows(0)("CB_CHK").ToString)
                    End If

                    ' The first-visit date keeps the earlier of the two dates. The source date
                    ' wins when it is set and the target's date is empty or not earlier; otherwise
                    ' the target's value is used, which is also the result when the source's date
                    ' is empty. Example: source on day 3 and target on day 8 give day 3.
                    If Not String.IsNullOrEmpty(daOld.Rows(0)("FIRSTHSPVST_DT").ToString) AndAlso (String.IsNullOrEmpty(daNew.Rows(0)("FIRSTHSPVST_DT").ToString) OrElse CDate(daOld.Rows(0)("FIRSTHSPVST_DT").ToString) <= CDate(daNew.Rows(0)("FIRSTHSPVST_DT").ToString)) Then
                        db.setVal("@FIRSTHSPVST_DT", daOld.Rows(0)("FIRSTHSPVST_DT").ToString)
                    Else
                        db.setVal("@FIRSTHSPVST_DT", daNew.Rows(0)("FIRSTHSPVST_DT").ToString)
                    End If

                    ' The last-visit date keeps the later of the two with the same empty handling.
                    ' Source on day 3 and target on day 8 give day 8, and equal dates give the
                    ' source's value.
                    If Not String.IsNullOrEmpty(daOld.Rows(0)("LASTHSPVST_DT").ToString) AndAlso (String.IsNullOrEmpty(daNew.Rows(0)("LASTHSPVST_DT").ToString) OrElse CDate(daOld.Rows(0)("LASTHSPVST_DT").ToString) >= CDate(daNew.Rows(0)("LASTHSPVST_DT").ToString)) Then
                        db.setVal("@LASTHSPVST_DT", daOld.Rows(0)("LASTHSPVST_DT").ToString)
                    Else
                        db.setVal("@LASTHSPVST_DT", daNew.Rows(0)("LASTHSPVST_DT").ToString)
                    End If


                    ' The last-discharge date also keeps the later date, and LASTDEPT_CD is taken
                    ' from the same side, so the department always belongs to the discharge that
                    ' was kept.
                    If Not String.IsNullOrEmpty(daOld.Rows(0)("LASTLEFTHSP_DT").ToString) AndAlso (String.IsNullOrEmpty(daNew.Rows(0)("LASTLEFTHSP_DT").ToString) OrElse CDate(daOld.Rows(0)("LASTLEFTHSP_DT").ToString) >= CDate(daNew.Rows(0)("LASTLEFTHSP_DT").ToString)) Then
                        db.setVal("@LASTLEFTHSP_DT", daOld.Rows(0)("LASTLEFTHSP_DT").ToString)
                        db.setVal("@LASTDEPT_CD", daOld.Rows(0)("LASTDEPT_CD").ToString)
                    Else
                        db.setVal("@LASTLEFTHSP_DT", daNew.Rows(0)("LASTLEFTHSP_DT").ToString)
                        db.setVal("@LASTDEPT_CD", daNew.Rows(0)("LASTDEPT_CD").ToString)
                    End If

                    '更新項目セット（最終更新者ID）
                    db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId)
                    '更新項目セット（最終更新日時）
                    db.setVal("@LASTUPD_DT", Date.Now)

                    ' A -1 from the update returns False; zero matched rows is not checked and
                    ' counts as success.
                    Dim rc As Integer = db.execNonQuery()
                    If rc = -1 Then
                        Exit Function
                    End If

                End If

            Finally
                ' xti_bsc is disposed in this inner Finally, before the outer Finally disposes the
                ' two DataTables.
                If Not xti_bsc Is Nothing Then xti_bsc.Dispose()
            End Try
            Upd_NEW_XTI_BASICINFO = True
        Catch ex As Exception
            Throw
        Finally
            If Not daOld Is Nothing Then daOld.Dispose()
            daOld = Nothing
            If Not daNew Is Nothing Then daNew.Dispose()
            daNew = Nothing
        End Try

    End Function

    ''' <summary>
    ''' 統合元の患者情報の基本情報を削除する
    ''' </summary>
    ''' <param name="db"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Del_XTI_BASICINFO(ByRef db As clsDB) As Boolean

        log(clsSysMst.logLevel.logDBG, "Del_XTI_BASICINFO", "統合元患者情報の基本情報削除処理 Start")

        Del_XTI_BASICINFO = False

        Try
            db.setSQL(" DELETE  FROM XTI_BASICINFO " & _
                      " WHERE PATIENT_NO = @PATIENT_NO")
            db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)

            '更新項目セット（患者番号）
            db.setVal("@PATIENT_NO", msk002MAX090F010.Text)

            Dim rc As Integer = db.execNonQuery()
            ' At least one row must be deleted. Zero rows, like -1, returns False and makes
            ' UpdData roll back the whole merge.
            If rc < 1 Then
                Exit Function
            Else
                Del_XTI_BASICINFO = True
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 統合前の貸出物情報を削除する
    ''' </summary>
    ''' <param name="db"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Del_MTI_LENDITM(ByRef db As clsDB) As Boolean

        log(clsSysMst.logLevel.logDBG, "Del_MTI_LENDITM", "統合元患者情報の患者単位の貸出物情報を削除 Start")

        Del_MTI_LENDITM = False

        Try

            ' Only the patient-level rows, marked by HSP_HISTORY_NO 0 and CH_NO 0, are removed.
            ' Rows tied to a stay keep their data and are later re-keyed by Upd_PATNO.
            db.setSQL(" DELETE MTI_LENDITM" & _
                      " WHERE 		PATIENT_NO		= @PATIENT_NO" & _
                      " AND HSP_HISTORY_NO	= 0 " & _
                      " AND CH_NO			= 0 ")

            db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)

            '更新項目セット（患者番号）
            db.setVal("@PATIENT_NO", msk002MAX090F010.Text)

            Dim rc As Integer = db.execNonQuery()
            ' Only -1 counts as failure, so a source patient with no patient-level rows passes.
            If rc = -1 Then
                Exit Function
            Else
                Del_MTI_LENDITM = True
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 統合前の貸出情報を削除する
    ''' </summary>
    ''' <param name="db"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Del_MTI_LEND(ByRef db As clsDB) As Boolean

        log(clsSysMst.logLevel.logDBG, "Del_MTI_LEND", "統合元患者情報の患者単位の貸出情報を削除 Start")

        Del_MTI_LEND = False

        Try

            ' The same patient-level filter as in Del_MTI_LENDITM applies here to MTI_LEND, again
            ' for the source number.
            db.setSQL(" DELETE MTI_LEND" & _
                      " WHERE		PATIENT_NO		= @PATIENT_NO" & _
                      " AND HSP_HISTORY_NO	= 0 " & _
                      " AND CH_NO			= 0 ")

            db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)

            '更新項目セット（患者番号）
            db.setVal("@PATIENT_NO", msk002MAX090F010.Text)

            Dim rc As Integer = db.execNonQuery()
            If rc = -1 Then
                Exit Function
            Else
                Del_MTI_LEND = True
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 貸出管理 管理物情報、貸出情報の統合
    ''' </summary>
    ''' <param name="db"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Upd_LTI_LEND(ByRef db As clsDB) As Boolean
        Dim rc As Integer
        log(clsSysMst.logLevel.logDBG, "Upd_LTI_LEND", "貸出管理 管理物情報、貸出情報の統合 Start")

        Upd_LTI_LEND = False
        ' The source's lending-management rows move to the target, and their SERIAL_NO is shifted
        ' past the target's existing numbers for each managed item. The derived table TMP reports
        ' the target's highest SERIAL_NO per MNGITEM_CD from LTI_MNGITEMINFO but labels it with
        ' the source number, so the LEFT JOIN lines it up with the source rows being updated.
        ' Example: if the target's highest serial for an item is 3, the source's serials 1 and 2
        ' become 4 and 5; an item the target lacks has no join match, and ISNULL adds 0.
        Try
            ' 貸出情報の更新
            db.setSQL("UPDATE LTI_LENDINFO " & _
                          "SET PATIENT_NO	= @PATIENT_NO_AFT," & _
                          "SERIAL_NO	= SERIAL_NO + ISNULL(MAX_SERIAL,0) " & _
                          " FROM LTI_LENDINFO LEFT JOIN " & _
                          "(SELECT @PATIENT_NO_BFR AS PATIENT_NO,MNGITEM_CD,ISNULL(MAX(SERIAL_NO),0) AS MAX_SERIAL " & _
                            "FROM LTI_MNGITEMINFO " & _
                            "WHERE PATIENT_NO		= @PATIENT_NO_AFT " & _
                            "GROUP BY PATIENT_NO,MNGITEM_CD) AS TMP ON		" & _
                            "LTI_LENDINFO.PATIENT_NO	= TMP.PATIENT_NO	" & _
                            "AND LTI_LENDINFO.MNGITEM_CD = TMP.MNGITEM_CD " & _
                          "WHERE LTI_LENDINFO.PATIENT_NO	= @PATIENT_NO_BFR")

            ' Both parameters are declared and bound after this setSQL, and both numbers come
            ' directly from the two boxes.
            db.setParam("@PATIENT_NO_BFR", clsDB.Enum_dbType.STRING)
            db.setParam("@PATIENT_NO_AFT", clsDB.Enum_dbType.STRING)

            db.setVal("@PATIENT_NO_BFR", msk002MAX090F010.Text)
            db.setVal("@PATIENT_NO_AFT", msk006MAX090F010.Text)

            ' LTI_LENDINFO is updated first because its offset is read from the target's rows in
            ' LTI_MNGITEMINFO. Once the second statement moves the source's rows into that table,
            ' the target's maximum for each item would include them, and the two tables would be
            ' shifted by different amounts.
            rc = db.execNonQuery()
            If rc = -1 Then
                Exit Function
            End If

            ' 管理物連番の更新
            db.setSQL("UPDATE LTI_MNGITEMINFO " & _
                          "SET PATIENT_NO	= @PATIENT_NO_AFT," & _
                          "SERIAL_NO	= SERIAL_NO + ISNULL(MAX_SERIAL,0) " & _
                          " FROM LTI_MNGITEMINFO LEFT JOIN " & _
                          "(SELECT @PATIENT_NO_BFR AS PATIENT_NO,MNGITEM_CD,ISNULL(MAX(SERIAL_NO),0) AS MAX_SERIAL " & _
                            "FROM LTI_MNGITEMINFO " & _
                            "WHERE PATIENT_NO		= @PATIENT_NO_AFT " & _
                            "GROUP BY PATIENT_NO,MNGITEM_CD) AS TMP ON		" & _
                            "LTI_MNGITEMINFO.PATIENT_NO	= TMP.PATIENT_NO	" & _
                            "AND LTI_MNGITEMINFO.MNGITEM_CD	= TMP.MNGITEM_CD " & _
                          "WHERE LTI_MNGITEMINFO.PATIENT_NO	= @PATIENT_NO_BFR")

            ' The second statement applies the same offset to LTI_MNGITEMINFO itself, reading the
            ' target's maximum from the table it is updating. The WHERE clause selects only source
            ' rows, so the target's own rows keep their serials.
            db.setParam("@PATIENT_NO_BFR", clsDB.Enum_dbType.STRING)
            db.setParam("@PATIENT_NO_AFT", clsDB.Enum_dbType.STRING)

            db.setVal("@PATIENT_NO_BFR", msk002MAX090F010.Text)
            db.setVal("@PATIENT_NO_AFT", msk006MAX090F010.Text)

            rc = db.execNonQuery()
            If rc = -1 Then
                Exit Function
            End If
            Upd_LTI_LEND = True
        Catch ex As Exception
            Throw
        End Try
    End Function

#Region "入退院歴統合"

    ''' <summary>
    ''' 統合元患者の医療費明細連番を更新する
    ''' </summary>
    ''' <param name="db"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Upd_COST_SERIAL(ByRef db As clsDB) As Boolean

        log(clsSysMst.logLevel.logDBG, "Upd_COST_SERIAL", "統合元患者の医療費明細連番を更新する Start")

        ' Each of the source's MTI_MED_COST_DETAILS rows moves to the target and gets the next
        ' free serial number for its date under the target. Upd_PATNO leaves this table out, so
        ' every row read here still carries the source number.
        Upd_COST_SERIAL = False

        Dim al As ArrayList = Nothing           '入退院歴項目エンティティ
        Dim dalmed As ArrayList = Nothing       'dal入退院歴項目エンティティ
        Dim rc As Integer = -1
        Dim med As datMAX090F010_GET_MTW_MED_COST_INFO_Rec
        Dim serNoNew As Integer
        Dim dtmMed As Date

        Try

            '医療費明細情報取得
            al = New ArrayList
            rc = -1

            db.setSQL(" SELECT PATIENT_NO, " & _
                     "      MED_COST_DATE, " & _
                     "      SERIAL_NO " & _
                     " FROM MTI_MED_COST_DETAILS " & _
                     " WHERE PATIENT_NO = @PATIENT_NO" & _
                     " ORDER BY MED_COST_DATE ASC, SERIAL_NO ASC ")
            db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
            db.setVal("@PATIENT_NO", msk002MAX090F010.Text)
            ' The rows come back grouped by date, in ascending serial order within each date,
            ' which lets the loop detect a new date by comparing each row with the previous one.
            rc = db.execQuery(GetType(datMAX090F010_GET_MTW_MED_COST_INFO_Rec), al)
            If rc = -1 Then
                Exit Function
            End If

            '取得した医療費明細項目で一つずつ処理
            dtmMed = Nothing
            ' dtmMed was set to Nothing, which is Date.MinValue, so the first row opens a new date
            ' group unless its own date is that minimum value.
            For Each med In al

                ' 医療費発生日の変わり目に連番をリセットする
                If dtmMed <> med.MED_COST_DATE Then

                    dtmMed = med.MED_COST_DATE
                    ' At each new date the counter restarts from the target's highest serial on
                    ' that date, or from 0 when the target has none. The lookup runs once per
                    ' date, and the counter continues from there for the rest of that date's rows.
                    serNoNew = 0

                    dalmed = New ArrayList
                    dtmMed = med.MED_COST_DATE

                    db.setSQL(" SELECT PATIENT_NO, " & _
                              " MED_COST_DATE, " & _
                              " MAX(SERIAL_NO) AS SERIAL_NO " & _
                              " FROM MTI_MED_COST_DETAILS " & _
                              " WHERE PATIENT_NO = @PATIENT_NO  " & _
                              " AND MED_COST_DATE = @MED_COST_DATE" & _
                              " GROUP BY PATIENT_NO, MED_COST_DATE ")
                    db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                    db.setParam("@MED_COST_DATE", clsDB.Enum_dbType.DATE)
                    db.setVal("@PATIENT_NO", msk006MAX090F010.Text)
                    db.setVal("@MED_COST_DATE", dtmMed)
                    rc = db.execQuery(GetType(datMAX090F010_GET_MTW_MED_COST_INFO_Rec), dalmed)
                    If rc = -1 Then
                        Exit Function
                    End If

                    ' When no group row comes back, the target has no details on that date, so
                    ' serNoNew stays 0 and the first moved row gets serial 1.
                    If dalmed.Count > 0 Then

                        Dim dal As datMAX090F010_GET_MTW_MED_COST_INFO_Rec = DirectCast(dalmed.Item(0), datMAX090F010_GET_MTW_MED_COST_INFO_Rec)
                        serNoNew = dal.SERIAL_NO
                    End If
                End If

                ' Example: the target holds serials 1 to 3 on a date and the source holds 1 and 2
                ' on the same date, so the source rows become 4 and 5 under the target number.
                serNoNew = serNoNew + 1 '連番インクリメント

                '医療費情報更新
                rc = Upd_SERIALNO(db, msk002MAX090F010.Text, msk006MAX090F010.Text, med.MED_COST_DATE, med.SERIAL_NO, serNoNew)
                ' Only -1 stops the move; a row update that matched nothing returns 0 and the loop
                ' continues.
                If rc = -1 Then
                    Exit Function
                End If
            Next

            Upd_COST_SERIAL = True

        Catch ex As Exception
            Throw
        Finally
            If Not al Is Nothing Then al.Clear()
            al = Nothing
            If Not dalmed Is Nothing Then dalmed.Clear()
            dalmed = Nothing
        End Try

    End Function

    ''' <summary>
    ''' 入退院歴番号を更新する
    ''' </summary>
    ''' <param name="db"></param>
    ''' <param name="patNo">患者番号</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Upd_NEW_HSP_HISTORY_NO(ByRef db As clsDB, ByVal patNo As String) As Boolean

        log(clsSysMst.logLevel.logDBG, "Upd_NEW_HSP_HISTORY_NO", "入退院歴番号を更新する Start")

        ' The method removes the 10000 offset that Upd_HSP_HISTORY_NO_PRE added, in each history
        ' table, for every row of patNo. Values of 10000 or less are written back unchanged, but
        ' LASTUPDUSER_CD and LASTUPD_DT are stamped on every row of the patient. Example: 10001,
        ' 10002 and 10003 become 1, 2 and 3. The tables are the same 22 as in Upd_HSP_HISTORY_NO,
        ' and UpdData calls this method after Upd_PATNO has moved the source's rows to patNo.
        Upd_NEW_HSP_HISTORY_NO = False

        Try

            Dim rc As Integer = -1

            ' ## MTI_HSP ##
            db.setSQL(" UPDATE MTI_HSP " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = CASE WHEN HSP_HISTORY_NO > 10000 THEN HSP_HISTORY_NO - 10000 " & _
                  "                           ELSE HSP_HISTORY_NO END, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO")

            ' SetUpdParam binds the patient number and audit fields and runs the statement. It
            ' returns the affected row count; 0 is accepted, and only -1 stops the method with
            ' False.
            rc = SetUpdParam(db, patNo)
            If rc = -1 Then
                Exit Function
            End If

            ' ## MTI_CH ##
            db.setSQL(" UPDATE MTI_CH " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = CASE WHEN HSP_HISTORY_NO > 10000 THEN HSP_HISTORY_NO - 10000 " & _
                  "                           ELSE HSP_HISTORY_NO END, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO")

            rc = SetUpdParam(db, patNo)
            If rc = -1 Then
                Exit Function
            End If

            ' ## MTI_WARD ##
            db.setSQL(" UPDATE MTI_WARD " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = CASE WHEN HSP_HISTORY_NO > 10000 THEN HSP_HISTORY_NO - 10000 " & _
                  "                           ELSE HSP_HISTORY_NO END, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO")

            rc = SetUpdParam(db, patNo)
            If rc = -1 Then
                Exit Function
            End If

            ' ## MTI_DOCTOR ##
            db.setSQL(" UPDATE MTI_DOCTOR " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = CASE WHEN HSP_HISTORY_NO > 10000 THEN HSP_HISTORY_NO - 10000 " & _
                  "                           ELSE HSP_HISTORY_NO END, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO")

            rc = SetUpdParam(db, patNo)
            If rc = -1 Then
                Exit Function
            End If

            ' ## MTI_MED_COST ##
            db.setSQL(" UPDATE MTI_MED_COST " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = CASE WHEN HSP_HISTORY_NO > 10000 THEN HSP_HISTORY_NO - 10000 " & _
                  "                           ELSE HSP_HISTORY_NO END, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO")

            rc = SetUpdParam(db, patNo)
            If rc = -1 Then
                Exit Function
            End If

            ' ## MTI_ASST1 ##
            db.setSQL(" UPDATE MTI_ASST1 " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = CASE WHEN HSP_HISTORY_NO > 10000 THEN HSP_HISTORY_NO - 10000 " & _
                  "                           ELSE HSP_HISTORY_NO END, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO")

            rc = SetUpdParam(db, patNo)
            If rc = -1 Then
                Exit Function
            End If

            ' ## MTI_ASST2 ##
            db.setSQL(" UPDATE MTI_ASST2 " & _
                      " SET      " & _
                      "      HSP_HISTORY_NO = CASE WHEN HSP_HISTORY_NO > 10000 THEN HSP_HISTORY_NO - 10000 " & _
                      "                           ELSE HSP_HISTORY_NO END, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO")

            rc = SetUpdParam(db, patNo)
            If rc = -1 Then
                Exit Function
            End If

            ' ## MTI_OTHER_DEPT ##
            db.setSQL(" UPDATE MTI_OTHER_DEPT " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = CASE WHEN HSP_HISTORY_NO > 10000 THEN HSP_HISTORY_NO - 10000 " & _
                  "                           ELSE HSP_HISTORY_NO END, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO")

            rc = SetUpdParam(db, patNo)
            If rc = -1 Then
                Exit Function
            End If

            ' ## MTI_DISEASE ##
            db.setSQL(" UPDATE MTI_DISEASE " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = CASE WHEN HSP_HISTORY_NO > 10000 THEN HSP_HISTORY_NO - 10000 " & _
                  "                           ELSE HSP_HISTORY_NO END, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO")

            rc = SetUpdParam(db, patNo)
            If rc = -1 Then
                Exit Function
            End If

            ' ## MTI_OPE ##
            db.setSQL(" UPDATE MTI_OPE " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = CASE WHEN HSP_HISTORY_NO > 10000 THEN HSP_HISTORY_NO - 10000 " & _
                  "                           ELSE HSP_HISTORY_NO END, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO")

            rc = SetUpdParam(db, patNo)
            If rc = -1 Then
                Exit Function
            End If

            ' ## MTI_OPE_DOCTOR ##
            db.setSQL(" UPDATE MTI_OPE_DOCTOR " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = CASE WHEN HSP_HISTORY_NO > 10000 THEN HSP_HISTORY_NO - 10000 " & _
                  "                           ELSE HSP_HISTORY_NO END, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO")

            rc = SetUpdParam(db, patNo)
            If rc = -1 Then
                Exit Function
            End If

            ' ## MTI_TEST ##
            db.setSQL(" UPDATE MTI_TEST " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = CASE WHEN HSP_HISTORY_NO > 10000 THEN HSP_HISTORY_NO - 10000 " & _
                  "                           ELSE HSP_HISTORY_NO END, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO")

            rc = SetUpdParam(db, patNo)
            If rc = -1 Then
                Exit Function
            End If

            ' ## MTI_CARE ##
            db.setSQL(" UPDATE MTI_CARE " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = CASE WHEN HSP_HISTORY_NO > 10000 THEN HSP_HISTORY_NO - 10000 " & _
                  "                           ELSE HSP_HISTORY_NO END, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO")

            rc = SetUpdParam(db, patNo)
            If rc = -1 Then
                Exit Function
            End If

            ' ## MTI_EMERGENCY ##
            db.setSQL(" UPDATE MTI_EMERGENCY " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = CASE WHEN HSP_HISTORY_NO > 10000 THEN HSP_HISTORY_NO - 10000 " & _
                  "                           ELSE HSP_HISTORY_NO END, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO")

            rc = SetUpdParam(db, patNo)
            If rc = -1 Then
                Exit Function
            End If

            ' ## MTI_CB ##
            db.setSQL(" UPDATE MTI_CB " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = CASE WHEN HSP_HISTORY_NO > 10000 THEN HSP_HISTORY_NO - 10000 " & _
                  "                           ELSE HSP_HISTORY_NO END, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO")

            rc = SetUpdParam(db, patNo)
            If rc = -1 Then
                Exit Function
            End If

            ' ## MTI_CB_CHILD ##
            db.setSQL(" UPDATE MTI_CB_CHILD " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = CASE WHEN HSP_HISTORY_NO > 10000 THEN HSP_HISTORY_NO - 10000 " & _
                  "                           ELSE HSP_HISTORY_NO END, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO")

            rc = SetUpdParam(db, patNo)
            If rc = -1 Then
                Exit Function
            End If

            ' ## MTI_CB_SB ##
            db.setSQL(" UPDATE MTI_CB_SB " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = CASE WHEN HSP_HISTORY_NO > 10000 THEN HSP_HISTORY_NO - 10000 " & _
                  "                           ELSE HSP_HISTORY_NO END, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO")

            rc = SetUpdParam(db, patNo)
            If rc = -1 Then
                Exit Function
            End If

            ' ## MTI_PATH ##
            db.setSQL(" UPDATE MTI_PATH " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = CASE WHEN HSP_HISTORY_NO > 10000 THEN HSP_HISTORY_NO - 10000 " & _
                  "                           ELSE HSP_HISTORY_NO END, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO")

            rc = SetUpdParam(db, patNo)
            If rc = -1 Then
                Exit Function
            End If

            ' ## MTI_LENDITM ##
            db.setSQL(" UPDATE MTI_LENDITM " & _
                      " SET      " & _
                      "      HSP_HISTORY_NO = CASE WHEN HSP_HISTORY_NO > 10000 THEN HSP_HISTORY_NO - 10000 " & _
                      "                           ELSE HSP_HISTORY_NO END, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO")

            ' Lending rows are included too, so their stay-linked rows follow the same
            ' renumbering; patient-level rows with number 0 are left at 0 by the CASE expression.
            rc = SetUpdParam(db, patNo)
            If rc = -1 Then
                Exit Function
            End If

            ' ## MTI_LEND ##
            db.setSQL(" UPDATE MTI_LEND " & _
                      " SET      " & _
                      "      HSP_HISTORY_NO = CASE WHEN HSP_HISTORY_NO > 10000 THEN HSP_HISTORY_NO - 10000 " & _
                      "                           ELSE HSP_HISTORY_NO END, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO")

            rc = SetUpdParam(db, patNo)
            If rc = -1 Then
                Exit Function
            End If

            ' ## MTI_DPC ##
            db.setSQL(" UPDATE MTI_DPC " & _
                      " SET      " & _
                      "      HSP_HISTORY_NO = CASE WHEN HSP_HISTORY_NO > 10000 THEN HSP_HISTORY_NO - 10000 " & _
                      "                           ELSE HSP_HISTORY_NO END, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO")

            rc = SetUpdParam(db, patNo)
            If rc = -1 Then
                Exit Function
            End If

            ' ## MTI_INSPECT ##
            db.setSQL(" UPDATE MTI_INSPECT " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = CASE WHEN HSP_HISTORY_NO > 10000 THEN HSP_HISTORY_NO - 10000 " & _
                  "                           ELSE HSP_HISTORY_NO END, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO")

            rc = SetUpdParam(db, patNo)
            If rc = -1 Then
                Exit Function
            End If

            ' This line is reached only when no table's update returned -1.
            Upd_NEW_HSP_HISTORY_NO = True

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 指定した番号での入退院歴番号更新
    ''' </summary>
    ''' <param name="db"></param>
    ''' <param name="patNo">検査対象患者番号</param>
    ''' <param name="hstNoOld">入退院歴番号（旧）</param>
    ''' <param name="hstNoNew">入退院歴番号（新）</param>
    ''' <returns>正常:更新件数　異常:-1</returns>
    ''' <remarks></remarks>
    Private Function Upd_HSP_HISTORY_NO(ByRef db As clsDB, ByVal patNo As String, ByVal hstNoOld As Integer, ByVal hstNoNew As Integer) As Integer

        log(clsSysMst.logLevel.logDBG, "Upd_HSP_HISTORY_NO", "指定した番号での入退院歴番号更新 Start")

        ' The function returns the total number of rows re-keyed across all 22 tables, or -1 as
        ' soon as one table reports -1. Tables updated before that point are not undone here;
        ' UpdData's rollback undoes them.
        Upd_HSP_HISTORY_NO = 0

        Try

            Dim rc As Integer = -1

            ' ## MTI_HSP ##
            db.setSQL(" UPDATE MTI_HSP " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = @HSP_HISTORY_NO_NEW, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO" & _
        "   AND HSP_HISTORY_NO = @HSP_HISTORY_NO_OLD")

            ' SetUpdParamChgHstNo takes the history numbers as String parameters, so the Integer
            ' arguments are converted to text here and bound as INTEGER parameters there.
            rc = SetUpdParamChgHstNo(db, patNo, hstNoOld, hstNoNew)
            If rc = -1 Then
                Return rc
            ElseIf rc >= 0 Then
                Upd_HSP_HISTORY_NO = Upd_HSP_HISTORY_NO + rc
            Else
            End If

            ' ## MTI_CH ##
            db.setSQL(" UPDATE MTI_CH " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = @HSP_HISTORY_NO_NEW, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO" & _
        "   AND HSP_HISTORY_NO = @HSP_HISTORY_NO_OLD")

            rc = SetUpdParamChgHstNo(db, patNo, hstNoOld, hstNoNew)
            If rc = -1 Then
                Return rc
            ElseIf rc >= 0 Then
                Upd_HSP_HISTORY_NO = Upd_HSP_HISTORY_NO + rc
            Else
            End If

            ' ## MTI_WARD ##
            db.setSQL(" UPDATE MTI_WARD " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = @HSP_HISTORY_NO_NEW, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO" & _
        "   AND HSP_HISTORY_NO = @HSP_HISTORY_NO_OLD")

            rc = SetUpdParamChgHstNo(db, patNo, hstNoOld, hstNoNew)
            If rc = -1 Then
                Return rc
            ElseIf rc >= 0 Then
                Upd_HSP_HISTORY_NO = Upd_HSP_HISTORY_NO + rc
            Else
            End If

            ' ## MTI_DOCTOR ##
            db.setSQL(" UPDATE MTI_DOCTOR " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = @HSP_HISTORY_NO_NEW, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO" & _
        "   AND HSP_HISTORY_NO = @HSP_HISTORY_NO_OLD")

            rc = SetUpdParamChgHstNo(db, patNo, hstNoOld, hstNoNew)
            If rc = -1 Then
                Return rc
            ElseIf rc >= 0 Then
                Upd_HSP_HISTORY_NO = Upd_HSP_HISTORY_NO + rc
            Else
            End If

            ' ## MTI_MED_COST ##
            db.setSQL(" UPDATE MTI_MED_COST " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = @HSP_HISTORY_NO_NEW, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO" & _
        "   AND HSP_HISTORY_NO = @HSP_HISTORY_NO_OLD")

            rc = SetUpdParamChgHstNo(db, patNo, hstNoOld, hstNoNew)
            If rc = -1 Then
                Return rc
            ElseIf rc >= 0 Then
                Upd_HSP_HISTORY_NO = Upd_HSP_HISTORY_NO + rc
            Else
            End If

            ' ## MTI_ASST1 ##
            db.setSQL(" UPDATE MTI_ASST1 " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = @HSP_HISTORY_NO_NEW, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO" & _
        "   AND HSP_HISTORY_NO = @HSP_HISTORY_NO_OLD")

            rc = SetUpdParamChgHstNo(db, patNo, hstNoOld, hstNoNew)
            If rc = -1 Then
                Return rc
            ElseIf rc >= 0 Then
                Upd_HSP_HISTORY_NO = Upd_HSP_HISTORY_NO + rc
            Else
            End If

            ' ## MTI_ASST2 ##
            db.setSQL(" UPDATE MTI_ASST2 " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = @HSP_HISTORY_NO_NEW, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO" & _
        "   AND HSP_HISTORY_NO = @HSP_HISTORY_NO_OLD")

            rc = SetUpdParamChgHstNo(db, patNo, hstNoOld, hstNoNew)
            If rc = -1 Then
                Return rc
            ElseIf rc >= 0 Then
                Upd_HSP_HISTORY_NO = Upd_HSP_HISTORY_NO + rc
            Else
            End If

            ' ## MTI_OTHER_DEPT ##
            db.setSQL(" UPDATE MTI_OTHER_DEPT " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = @HSP_HISTORY_NO_NEW, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO" & _
        "   AND HSP_HISTORY_NO = @HSP_HISTORY_NO_OLD")

            rc = SetUpdParamChgHstNo(db, patNo, hstNoOld, hstNoNew)
            If rc = -1 Then
                Return rc
            ElseIf rc >= 0 Then
                Upd_HSP_HISTORY_NO = Upd_HSP_HISTORY_NO + rc
            Else
            End If

            ' ## MTI_DISEASE ##
            db.setSQL(" UPDATE MTI_DISEASE " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = @HSP_HISTORY_NO_NEW, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO" & _
        "   AND HSP_HISTORY_NO = @HSP_HISTORY_NO_OLD")

            rc = SetUpdParamChgHstNo(db, patNo, hstNoOld, hstNoNew)
            If rc = -1 Then
                Return rc
            ElseIf rc >= 0 Then
                Upd_HSP_HISTORY_NO = Upd_HSP_HISTORY_NO + rc
            Else
            End If

            ' ## MTI_OPE ##
            db.setSQL(" UPDATE MTI_OPE " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = @HSP_HISTORY_NO_NEW, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO" & _
        "   AND HSP_HISTORY_NO = @HSP_HISTORY_NO_OLD")

            rc = SetUpdParamChgHstNo(db, patNo, hstNoOld, hstNoNew)
            If rc = -1 Then
                Return rc
            ElseIf rc >= 0 Then
                Upd_HSP_HISTORY_NO = Upd_HSP_HISTORY_NO + rc
            Else
            End If

            ' ## MTI_OPE_DOCTOR ##
            db.setSQL(" UPDATE MTI_OPE_DOCTOR " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = @HSP_HISTORY_NO_NEW, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO" & _
        "   AND HSP_HISTORY_NO = @HSP_HISTORY_NO_OLD")

            rc = SetUpdParamChgHstNo(db, patNo, hstNoOld, hstNoNew)
            If rc = -1 Then
                Return rc
            ElseIf rc >= 0 Then
                Upd_HSP_HISTORY_NO = Upd_HSP_HISTORY_NO + rc
            Else
            End If

            ' ## MTI_TEST ##
            db.setSQL(" UPDATE MTI_TEST " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = @HSP_HISTORY_NO_NEW, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO" & _
        "   AND HSP_HISTORY_NO = @HSP_HISTORY_NO_OLD")

            rc = SetUpdParamChgHstNo(db, patNo, hstNoOld, hstNoNew)
            If rc = -1 Then
                Return rc
            ElseIf rc >= 0 Then
                Upd_HSP_HISTORY_NO = Upd_HSP_HISTORY_NO + rc
            Else
            End If

            ' ## MTI_CARE ##
            db.setSQL(" UPDATE MTI_CARE " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = @HSP_HISTORY_NO_NEW, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO" & _
        "   AND HSP_HISTORY_NO = @HSP_HISTORY_NO_OLD")

            rc = SetUpdParamChgHstNo(db, patNo, hstNoOld, hstNoNew)
            If rc = -1 Then
                Return rc
            ElseIf rc >= 0 Then
                Upd_HSP_HISTORY_NO = Upd_HSP_HISTORY_NO + rc
            Else
            End If

            ' ## MTI_EMERGENCY ##
            db.setSQL(" UPDATE MTI_EMERGENCY " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = @HSP_HISTORY_NO_NEW, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO" & _
        "   AND HSP_HISTORY_NO = @HSP_HISTORY_NO_OLD")

            rc = SetUpdParamChgHstNo(db, patNo, hstNoOld, hstNoNew)
            If rc = -1 Then
                Return rc
            ElseIf rc >= 0 Then
                Upd_HSP_HISTORY_NO = Upd_HSP_HISTORY_NO + rc
            Else
            End If

            ' ## MTI_CB ##
            db.setSQL(" UPDATE MTI_CB " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = @HSP_HISTORY_NO_NEW, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO" & _
        "   AND HSP_HISTORY_NO = @HSP_HISTORY_NO_OLD")

            rc = SetUpdParamChgHstNo(db, patNo, hstNoOld, hstNoNew)
            If rc = -1 Then
                Return rc
            ElseIf rc >= 0 Then
                Upd_HSP_HISTORY_NO = Upd_HSP_HISTORY_NO + rc
            Else
            End If

            ' ## MTI_CB_CHILD ##
            db.setSQL(" UPDATE MTI_CB_CHILD " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = @HSP_HISTORY_NO_NEW, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO" & _
        "   AND HSP_HISTORY_NO = @HSP_HISTORY_NO_OLD")

            rc = SetUpdParamChgHstNo(db, patNo, hstNoOld, hstNoNew)
            If rc = -1 Then
                Return rc
            ElseIf rc >= 0 Then
                Upd_HSP_HISTORY_NO = Upd_HSP_HISTORY_NO + rc
            Else
            End If

            ' ## MTI_CB_SB ##
            db.setSQL(" UPDATE MTI_CB_SB " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = @HSP_HISTORY_NO_NEW, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO" & _
        "   AND HSP_HISTORY_NO = @HSP_HISTORY_NO_OLD")

            rc = SetUpdParamChgHstNo(db, patNo, hstNoOld, hstNoNew)
            If rc = -1 Then
                Return rc
            ElseIf rc >= 0 Then
                Upd_HSP_HISTORY_NO = Upd_HSP_HISTORY_NO + rc
            Else
            End If

            ' ## MTI_PATH ##
            db.setSQL(" UPDATE MTI_PATH " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = @HSP_HISTORY_NO_NEW, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO" & _
        "   AND HSP_HISTORY_NO = @HSP_HISTORY_NO_OLD")

            rc = SetUpdParamChgHstNo(db, patNo, hstNoOld, hstNoNew)
            If rc = -1 Then
                Return rc
            ElseIf rc >= 0 Then
                Upd_HSP_HISTORY_NO = Upd_HSP_HISTORY_NO + rc
            Else
            End If

            ' ## MTI_LENDITM ##
            db.setSQL(" UPDATE MTI_LENDITM " & _
                    " SET      " & _
                    "      HSP_HISTORY_NO = @HSP_HISTORY_NO_NEW, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO" & _
        "   AND HSP_HISTORY_NO = @HSP_HISTORY_NO_OLD")

            ' Stay-linked lending rows move with their stay. Rows with history number 0 match only
            ' when the stay being renumbered itself has number 0.
            rc = SetUpdParamChgHstNo(db, patNo, hstNoOld, hstNoNew)
            If rc = -1 Then
                Return rc
            ElseIf rc >= 0 Then
                Upd_HSP_HISTORY_NO = Upd_HSP_HISTORY_NO + rc
            Else
            End If

            ' ## MTI_LEND ##
            db.setSQL(" UPDATE MTI_LEND " & _
                    " SET      " & _
                    "      HSP_HISTORY_NO = @HSP_HISTORY_NO_NEW, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO" & _
        "   AND HSP_HISTORY_NO = @HSP_HISTORY_NO_OLD")

            rc = SetUpdParamChgHstNo(db, patNo, hstNoOld, hstNoNew)
            If rc = -1 Then
                Return rc
            ElseIf rc >= 0 Then
                Upd_HSP_HISTORY_NO = Upd_HSP_HISTORY_NO + rc
            Else
            End If

            ' ## MTI_DPC ##
            db.setSQL(" UPDATE MTI_DPC " & _
                    " SET      " & _
                    "      HSP_HISTORY_NO = @HSP_HISTORY_NO_NEW, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO" & _
        "   AND HSP_HISTORY_NO = @HSP_HISTORY_NO_OLD")

            rc = SetUpdParamChgHstNo(db, patNo, hstNoOld, hstNoNew)
            If rc = -1 Then
                Return rc
            ElseIf rc >= 0 Then
                Upd_HSP_HISTORY_NO = Upd_HSP_HISTORY_NO + rc
            Else
            End If

            ' ## MTI_INSPECT ##
            db.setSQL(" UPDATE MTI_INSPECT " & _
                  " SET      " & _
                  "      HSP_HISTORY_NO = @HSP_HISTORY_NO_NEW, " & _
        "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
        " WHERE PATIENT_NO = @PATIENT_NO" & _
        "   AND HSP_HISTORY_NO = @HSP_HISTORY_NO_OLD")

            rc = SetUpdParamChgHstNo(db, patNo, hstNoOld, hstNoNew)
            If rc = -1 Then
                Return rc
            ElseIf rc >= 0 Then
                Upd_HSP_HISTORY_NO = Upd_HSP_HISTORY_NO + rc
            Else
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' テーブル更新時パラメータセット
    ''' </summary>
    ''' <param name="db"></param>
    ''' <param name="patNo">更新対象患者番号</param>
    ''' <returns>正常:更新件数　異常:-1</returns>
    ''' <remarks></remarks>
    Private Function SetUpdParam(ByRef db As clsDB, ByVal patNo As String) As Integer

        log(clsSysMst.logLevel.logDBG, "SetUpdParam", "テーブル更新時パラメータセット Start")

        ' The result starts at -1, so callers see failure unless execNonQuery returns. The
        ' statement must already be set with setSQL and must reference @PATIENT_NO,
        ' @LASTUPDUSER_CD and @LASTUPD_DT.
        SetUpdParam = -1

        Try
            'パラメータ設定
            db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
            db.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
            db.setParam("@LASTUPD_DT", clsDB.Enum_dbType.STRING)

            'パラメータに値をセットする
            db.setVal("@PATIENT_NO", patNo)
            db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId)
            ' The audit time is the client's current time, read once per statement, so the tables
            ' updated in one merge can carry slightly different timestamps.
            db.setVal("@LASTUPD_DT", Date.Now)

            'SQLを実行する
            SetUpdParam = db.execNonQuery()

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' テーブル更新時パラメータセット（患者番号新旧）
    ''' </summary>
    ''' <param name="db"></param>
    ''' <param name="patNoOld">更新対象患者番号（旧）</param>
    ''' <param name="patNoNew">更新対象患者番号（新）</param>
    ''' <returns>正常:更新件数　異常:-1</returns>
    ''' <remarks></remarks>
    Private Function SetUpdParamChgPatNo(ByRef db As clsDB, ByVal patNoOld As String, ByVal patNoNew As String) As Integer

        log(clsSysMst.logLevel.logDBG, "SetUpdParamChgPatNo", "テーブル更新時パラメータセット（患者番号新旧） Start")

        ' The method binds the old and new patient numbers plus the audit fields for the statement
        ' already set with setSQL, and then executes it. Upd_PATNO uses it for its batch and for
        ' the two reference updates.
        SetUpdParamChgPatNo = -1

        Try
            'パラメータ設定
            db.setParam("@PATIENT_NO_AFT", clsDB.Enum_dbType.STRING)
            db.setParam("@PATIENT_NO_BFR", clsDB.Enum_dbType.STRING)
            db.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
            db.setParam("@LASTUPD_DT", clsDB.Enum_dbType.STRING)

            'パラメータに値をセットする
            db.setVal("@PATIENT_NO_AFT", patNoNew)
            db.setVal("@PATIENT_NO_BFR", patNoOld)
            db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId)
            db.setVal("@LASTUPD_DT", Date.Now)

            'SQLを実行する
            SetUpdParamChgPatNo = db.execNonQuery()

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' テーブル更新時パラメータセット（入退院歴番号新旧）
    ''' </summary>
    ''' <param name="db"></param>
    ''' <param name="patNo">更新対象患者番号</param>
    ''' <param name="hstNoOld">更新対象入退院歴番号（旧）</param>
    ''' <param name="hstNoNew">更新対象入退院歴番号（新）</param>
    ''' <returns>正常:更新件数　異常:-1</returns>
    ''' <remarks></remarks>
    Private Function SetUpdParamChgHstNo(ByRef db As clsDB, ByVal patNo As String, _
                                         ByVal hstNoOld As String, ByVal hstNoNew As String) As Integer

        log(clsSysMst.logLevel.logDBG, "SetUpdParamChgHstNo", "テーブル更新時パラメータセット（入退院歴番号新旧） Start")

        ' Every table in Upd_HSP_HISTORY_NO uses this method; it returns the row count from
        ' execNonQuery, which the caller adds to its running total.
        SetUpdParamChgHstNo = -1

        Try
            'パラメータ設定
            db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
            db.setParam("@HSP_HISTORY_NO_OLD", clsDB.Enum_dbType.INTEGER)
            db.setParam("@HSP_HISTORY_NO_NEW", clsDB.Enum_dbType.INTEGER)
            db.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
            db.setParam("@LASTUPD_DT", clsDB.Enum_dbType.STRING)

            'パラメータに値をセットする
            db.setVal("@PATIENT_NO", patNo)
            db.setVal("@HSP_HISTORY_NO_OLD", hstNoOld)
            db.setVal("@HSP_HISTORY_NO_NEW", hstNoNew)
            db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId)
            db.setVal("@LASTUPD_DT", Date.Now)

            'SQLを実行する
            SetUpdParamChgHstNo = db.execNonQuery()

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 医療費明細連番の更新
    ''' </summary>
    ''' <param name="db">clsDB</param>
    ''' <param name="patNoOld">患者番号（旧）</param>
    ''' <param name="patNoNew">患者番号（新）</param>
    ''' <param name="dat">医療費発生日</param>
    ''' <param name="serNoOld">医療費明細連番（旧）</param>
    ''' <param name="serNoNew">医療費明細連番（新）</param>
    ''' <returns>正常:更新件数  異常:-1</returns>
    ''' <remarks></remarks>
    Private Function Upd_SERIALNO(ByRef db As clsDB, ByVal patNoOld As String, ByVal patNoNew As String, _
                                  ByVal dat As Date, ByVal serNoOld As Integer, ByVal serNoNew As Integer) As Integer

        log(clsSysMst.logLevel.logDBG, "Upd_SERIALNO", "医療費明細連番の更新 Start")

        ' One detail row, found by source number, date and old serial, gets both its new serial
        ' and the target patient number in a single update, so no row ends up under the target
        ' with its old serial.
        Upd_SERIALNO = -1

        Try
            db.setSQL(" UPDATE MTI_MED_COST_DETAILS " & _
                      " SET SERIAL_NO = @SERIAL_NO_NEW," & _
                      "     PATIENT_NO = @PATIENT_NO_AFT," & _
                      "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT " & _
                      " WHERE PATIENT_NO = @PATIENT_NO_BFR " & _
                      "  AND MED_COST_DATE = @MED_COST_DATE  " & _
                      " AND SERIAL_NO = @SERIAL_NO_OLD")
            'パラメータの設定
            db.setParam("@PATIENT_NO_AFT", clsDB.Enum_dbType.STRING)
            db.setParam("@SERIAL_NO_NEW", clsDB.Enum_dbType.INTEGER)
            db.setParam("@PATIENT_NO_BFR", clsDB.Enum_dbType.STRING)
            db.setParam("@MED_COST_DATE", clsDB.Enum_dbType.STRING)
            db.setParam("@SERIAL_NO_OLD", clsDB.Enum_dbType.INTEGER)
            db.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
            db.setParam("@LASTUPD_DT", clsDB.Enum_dbType.STRING)

            'パラメータに値をセットする
            db.setVal("@PATIENT_NO_AFT", patNoNew)
            db.setVal("@SERIAL_NO_NEW", serNoNew)
            db.setVal("@PATIENT_NO_BFR", patNoOld)
            db.setVal("@MED_COST_DATE", dat)
            db.setVal("@SERIAL_NO_OLD", serNoOld)
            db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId)
            db.setVal("@LASTUPD_DT", Date.Now)

            'SQLを実行する
            Upd_SERIALNO = db.execNonQuery()

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 基本情報の統合元患者番号を統合先患者番号に置き換え
    ''' </summary>
    ''' <param name="db">clsDB</param>
    ''' <param name="patNoOld">患者番号（旧）</param>
    ''' <param name="patNoNew">患者番号（新）</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Upd_PATNO(ByRef db As clsDB, ByVal patNoOld As String, ByVal patNoNew As String) As Boolean

        log(clsSysMst.logLevel.logDBG, "Upd_PATNO", "基本情報の統合元患者番号を統合先患者番号に置き換え Start")

        ' Every source row in 23 tables is re-keyed to the target in one batched command. After
        ' that, the method re-points two kinds of references that can be held in any row:
        ' XTI_BASICINFO.RELATION_PATIENT_NO and MTI_CB_CHILD.CHD_PATIENT_NO.
        Upd_PATNO = False

        Try

            Dim rc As Integer = -1

            ' ## MTI_DEATH ##
            db.setSQL(" UPDATE MTI_DEATH " & _
                      " SET      " & _
                      "      PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
                      " WHERE PATIENT_NO = @PATIENT_NO_BFR;" & _
                      " UPDATE MTI_HSP " & _
                      " SET      " & _
                      "      PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
                      " WHERE PATIENT_NO = @PATIENT_NO_BFR;" & _
                      " UPDATE MTI_CH " & _
                      " SET      " & _
                      "      PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
                      " WHERE PATIENT_NO = @PATIENT_NO_BFR;" & _
                      " UPDATE MTI_WARD " & _
                      " SET      " & _
                      "      PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
                      " WHERE PATIENT_NO = @PATIENT_NO_BFR;" & _
                      " UPDATE MTI_DOCTOR " & _
                      " SET      " & _
                      "      PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
                      " WHERE PATIENT_NO = @PATIENT_NO_BFR;" & _
                      " UPDATE MTI_MED_COST " & _
                      " SET      " & _
                      "      PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
                      " WHERE PATIENT_NO = @PATIENT_NO_BFR;" & _
                      " UPDATE MTI_ASST1 " & _
                      " SET      " & _
                      "      PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
                      " WHERE PATIENT_NO = @PATIENT_NO_BFR;" & _
                      " UPDATE MTI_ASST2 " & _
                      " SET      " & _
                      "      PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
                      " WHERE PATIENT_NO = @PATIENT_NO_BFR;" & _
                      " UPDATE MTI_OTHER_DEPT " & _
                      " SET      " & _
                      "      PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
                      " WHERE PATIENT_NO = @PATIENT_NO_BFR;" & _
                      " UPDATE MTI_DISEASE " & _
                      " SET      " & _
                      "      PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
                      " WHERE PATIENT_NO = @PATIENT_NO_BFR;" & _
                      " UPDATE MTI_OPE " & _
                      " SET      " & _
                      "      PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
                      " WHERE PATIENT_NO = @PATIENT_NO_BFR;" & _
                      " UPDATE MTI_OPE_DOCTOR " & _
                      " SET      " & _
                      "      PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
                      " WHERE PATIENT_NO = @PATIENT_NO_BFR;" & _
                      " UPDATE MTI_TEST" & _
                      " SET      " & _
                      "      PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
                      " WHERE PATIENT_NO = @PATIENT_NO_BFR;" & _
                      " UPDATE MTI_CARE " & _
                      " SET      " & _
                      "      PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
                      " WHERE PATIENT_NO = @PATIENT_NO_BFR;" & _
                      " UPDATE MTI_EMERGENCY " & _
                      " SET      " & _
                      "      PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
                      " WHERE PATIENT_NO = @PATIENT_NO_BFR;" & _
                      " UPDATE MTI_CB " & _
                      " SET      " & _
                      "      PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
                      " WHERE PATIENT_NO = @PATIENT_NO_BFR;" & _
                      " UPDATE MTI_CB_CHILD " & _
                      " SET      " & _
                      "      PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
                      " WHERE PATIENT_NO = @PATIENT_NO_BFR;" & _
                      " UPDATE MTI_CB_SB " & _
                      " SET      " & _
                      "      PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
                      " WHERE PATIENT_NO = @PATIENT_NO_BFR;" & _
                      " UPDATE MTI_PATH " & _
                      " SET      " & _
                      "      PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
                      " WHERE PATIENT_NO = @PATIENT_NO_BFR;" & _
                      " UPDATE MTI_LENDITM " & _
                      " SET      " & _
                      "      PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
                      " WHERE PATIENT_NO = @PATIENT_NO_BFR;" & _
                      " UPDATE MTI_LEND " & _
                      " SET      " & _
                      "      PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
                      " WHERE PATIENT_NO = @PATIENT_NO_BFR;" & _
                      " UPDATE MTI_DPC " & _
                      " SET      " & _
                      "      PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
                      " WHERE PATIENT_NO = @PATIENT_NO_BFR;" & _
                      " UPDATE MTI_INSPECT" & _
                      " SET      " & _
                      "      PATIENT_NO = @PATIENT_NO_AFT, " & _
                      "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
                      " WHERE PATIENT_NO = @PATIENT_NO_BFR")

            ' The semicolon-separated statements run as one command with one parameter set, so
            ' @PATIENT_NO_BFR and @PATIENT_NO_AFT are bound once for all 23 updates; only -1
            ' counts as failure.
            rc = SetUpdParamChgPatNo(db, patNoOld, patNoNew)
            If rc = -1 Then
                Return False
            End If

            ' XTI_BASICINFO rows that name the source as their related patient now name the
            ' target; Del_XTI_BASICINFO has already deleted the source's own basic-info row.
            db.setSQL("UPDATE XTI_BASICINFO " & _
                           " SET RELATION_PATIENT_NO = @PATIENT_NO_AFT, " & _
                              "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT" & _
                           " WHERE RELATION_PATIENT_NO = @PATIENT_NO_BFR")

            rc = SetUpdParamChgPatNo(db, patNoOld, patNoNew)
            If rc = -1 Then
                Return False
            End If

            ' Rows in MTI_CB_CHILD whose CHD_PATIENT_NO is the source are moved to the target.
            ' This is separate from the PATIENT_NO update of the same table in the batch above.
            db.setSQL("UPDATE MTI_CB_CHILD  " & _
                              " SET CHD_PATIENT_NO = @PATIENT_NO_AFT, " & _
                              "        LASTUPDUSER_CD = @LASTUPDUSER_CD, 	    LASTUPD_DT = @LASTUPD_DT " & _
                              " WHERE CHD_PATIENT_NO = @PATIENT_NO_BFR")

            rc = SetUpdParamChgPatNo(db, patNoOld, patNoNew)
            If rc = -1 Then
                Return False
            End If


            Upd_PATNO = True

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 入退院情報取得
    ''' </summary>
    ''' <param name="db">clsDB</param>
    ''' <param name="patNoOld">患者番号（旧）</param>
    ''' <param name="patNoNew">患者番号（新）</param>
    ''' <param name="mode">処理モード（0:退院　1:入院中）</param>
    ''' <param name="rec">結果データ</param>
    ''' <returns>正常:0以上　ユニーク制約違反:-4 異常:-1</returns>
    ''' <remarks></remarks>
    Private Function GetMTI_HSP(ByRef db As clsDB, ByVal patNoOld As String, ByVal patNoNew As String, _
                               ByVal mode As Integer, ByRef rec As ArrayList) As Integer
        log(clsSysMst.logLevel.logDBG, "GetMTI_HSP", "入退院情報取得 Start")

        ' The result starts at -1, so a mode other than 0 or 1 leaves rec untouched and reports
        ' failure.
        GetMTI_HSP = -1

        Select Case mode
            Case 0
                ' Mode 0 selects stays with a discharge date for both patients together, ordered
                ' by admission date, then discharge date, then number, which gives the
                ' chronological order used for the new numbers.
                db.setSQL(" SELECT " & _
                          "      PATIENT_NO, " & _
                          "      HSP_HISTORY_NO, " & _
                          "      HSP_DT, " & _
                          "      OUT_HSP_DT " & _
                          " FROM MTI_HSP " & _
                          " WHERE  " & _
                          " ((PATIENT_NO = @PATIENT_NO_BFR)  " & _
                          " OR  " & _
                          " (PATIENT_NO = @PATIENT_NO_AFT))  " & _
                          "     AND  " & _
                          "     (OUT_HSP_DT Is NOT NULL)  " & _
                          " ORDER BY  " & _
                          "     HSP_DT,  " & _
                          "     OUT_HSP_DT,  " & _
                          "     HSP_HISTORY_NO ")

                'パラメータの設定
                db.setParam("@PATIENT_NO_BFR", clsDB.Enum_dbType.STRING)
                db.setParam("@PATIENT_NO_AFT", clsDB.Enum_dbType.STRING)

                'パラメータに値をセットする
                db.setVal("@PATIENT_NO_BFR", patNoOld)
                db.setVal("@PATIENT_NO_AFT", patNoNew)

                ' rec is filled with datMAX090F010_GET_MTI_HSP_Rec items, the type
                ' Upd_HSP_HISTORY_NO_PRE loops over; the caller checks the return value for -1.
                GetMTI_HSP = db.execQuery(GetType(datMAX090F010_GET_MTI_HSP_Rec), rec)
            Case 1
                ' Mode 1 selects open stays (no discharge date), ordered by admission date and
                ' number; Upd_HSP_HISTORY_NO_PRE numbers these after all discharged stays.
                db.setSQL(" SELECT " & _
                          "      PATIENT_NO, " & _
                          "      HSP_HISTORY_NO, " & _
                          "      HSP_DT, " & _
                          "      OUT_HSP_DT " & _
                          " FROM MTI_HSP " & _
                          " WHERE  " & _
                          " ((PATIENT_NO = @PATIENT_NO_BFR)  " & _
                          " OR  " & _
                          " (PATIENT_NO = @PATIENT_NO_AFT))  " & _
                          "     AND  " & _
                          "     (OUT_HSP_DT Is NULL)  " & _
                          " ORDER BY  " & _
                          "     HSP_DT,  " & _
                          "     HSP_HISTORY_NO ")

                'パラメータの設定
                db.setParam("@PATIENT_NO_BFR", clsDB.Enum_dbType.STRING)
                db.setParam("@PATIENT_NO_AFT", clsDB.Enum_dbType.STRING)

                'パラメータに値をセットする
                db.setVal("@PATIENT_NO_BFR", patNoOld)
                db.setVal("@PATIENT_NO_AFT", patNoNew)

                GetMTI_HSP = db.execQuery(GetType(datMAX090F010_GET_MTI_HSP_Rec), rec)
        End Select

    End Function

#End Region

    ''' <summary>
    ''' DB項目セット
    ''' </summary>
    ''' <param name="db">clsDB</param>
    ''' <param name="basOld">此方患者情報テーブル（旧）</param>
    ''' <param name="basNew">此方患者情報テーブル（新）</param>
    ''' <param name="prm">プレースホルダー</param>
    ''' <param name="clm">プレースホルダーに値をセットするカラム</param>
    ''' <remarks></remarks>
    Private Sub SetValue(ByRef db As clsDB, ByVal basOld As DataTable, ByVal basNew As DataTable, _
                         ByVal prm As String, ByVal clm As String)

        log(clsSysMst.logLevel.logDBG, "SetValue", "DB項目セット Start")

        ' The method reads row 0 of each table, so both tables must hold at least one row; the
        ' caller checks this before calling. The source value is used only when the target's value
        ' is empty (null or an empty string after ToString) and the source's is not; otherwise the
        ' target's value is kept. Example: an empty target value with an empty source value gives
        ' an empty string.
        Try

            If String.IsNullOrEmpty(basNew.Rows(0)(clm).ToString) AndAlso Not String.IsNullOrEmpty(basOld.Rows(0)(clm).ToString) Then
                db.setVal(prm, basOld.Rows(0)(clm).ToString)
            Else
                db.setVal(prm, basNew.Rows(0)(clm).ToString)
            End If
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 死亡情報を探す
    ''' </summary>
    ''' <param name="patNo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ChkDead(ByVal patNo As String) As Integer
        log(clsSysMst.logLevel.logDBG, "ChkDead", "死亡チェック Start")

        ' The result stays -1 when execQuery returns -1; otherwise it is the number of MTI_DEATH
        ' rows for patNo, and 0 when there are none. The method opens its own connection, outside
        ' any transaction.
        Dim intCnt As Integer = -1
        Dim al As ArrayList = Nothing

        Try

            al = New ArrayList

            Using db As New clsDB(clsSysMst.ctlConfigData, False)

                db.setSQL(" SELECT PATIENT_NO " & _
                           " FROM MTI_DEATH " & _
                           " WHERE PATIENT_NO = @PATIENT_NO")

                db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                db.setVal("@PATIENT_NO", patNo)

                If db.execQuery(GetType(datMAX090F010_CHKDEAD_Rec), al, True) = -1 Then
                    ' GoTo leaves the Using block, which still disposes the connection, and skips
                    ' the count.
                    GoTo END_PROC
                End If

                intCnt = al.Count

            End Using

        Catch ex As Exception
            Throw
        Finally
            If Not al Is Nothing Then al.Clear()
            al = Nothing
        End Try


END_PROC:

        ChkDead = intCnt

    End Function

    ''' <summary>
    ''' 同じ開始日時終了日時データが存在する場合DPC情報を探す
    ''' </summary>
    ''' <param name="patNoBfr">統合元患者番号</param>
    ''' <param name="patNoAft">統合先患者番号</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ChkDPC(ByVal patNoBfr As String, ByVal patNoAft As String) As Integer
        log(clsSysMst.logLevel.logDBG, "ChkDPC", "DPC情報チェック Start")

        ' The method returns the number of (admission date, department, model year) combinations
        ' that appear more than once across both patients' MTI_DPC rows, or -1 when the query
        ' fails. Rows are not separated by patient, so a combination repeated within one patient's
        ' rows is counted as well.
        Dim intCnt As Integer = -1
        Dim al As ArrayList = Nothing

        Try

            al = New ArrayList

            Using db As New clsDB(clsSysMst.ctlConfigData, False)

                ' Example: the source has a row with one admission date, department and model
                ' year, and the target has a row with the same three values. That group has COUNT
                ' 2, so ChkDPC returns 1 and ChkData queues the correlation error.
                db.setSQL(" SELECT " & _
                          "      S.HSP_DT, " & _
                          "      S.DEPT_CD, " & _
                          "      S.MODEL_YEAR " & _
                          " FROM " & _
                          "     (SELECT " & _
                          "         PATIENT_NO, " & _
                          "         HSP_DT, " & _
                          "         DEPT_CD, " & _
                          "         MODEL_YEAR " & _
                          "     FROM MTI_DPC " & _
                          "     WHERE " & _
                          " ((PATIENT_NO = @PATIENT_NO_BFR)  " & _
                          " OR  " & _
                          " (PATIENT_NO = @PATIENT_NO_AFT)) " & _
                          " ) AS S " & _
                          " GROUP BY " & _
                          "     S.HSP_DT, " & _
                          "     S.DEPT_CD, " & _
                          "     S.MODEL_YEAR " & _
                          " HAVING COUNT(*) > 1 ")

                'パラメータの設定
                db.setParam("@PATIENT_NO_BFR", clsDB.Enum_dbType.STRING)
                db.setParam("@PATIENT_NO_AFT", clsDB.Enum_dbType.STRING)

                'パラメータに値をセットする
                db.setVal("@PATIENT_NO_BFR", patNoBfr)
                db.setVal("@PATIENT_NO_AFT", patNoAft)

                If db.execQuery(GetType(datMAX090F010_CHKDPC_Rec), al, True) = -1 Then
                    GoTo END_PROC
                End If

                intCnt = al.Count

            End Using

        Catch ex As Exception
            Throw
        Finally
            If Not al Is Nothing Then al.Clear()
            al = Nothing
        End Try


END_PROC:

        ChkDPC = intCnt


    End Function

    ''' <summary>
    ''' 入力項目クリア
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearInput()

        log(clsSysMst.logLevel.logDBG, "ClearInput", "入力項目クリア Start")

        Try

            ' Setting the boxes to Nothing empties them. The stored focus values are not touched;
            ' the next GotFocus on each box overwrites them.
            msk002MAX090F010.Text = Nothing
            lbl003MAX090F010.Text = Nothing

            msk006MAX090F010.Text = Nothing
            lbl007MAX090F010.Text = Nothing

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 患者番号に対応する氏名取得
    ''' </summary>
    ''' <param name="prTxtCtrl"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetPatientName(ByVal prTxtCtrl As XCM.BT_Mask) As String

        log(clsSysMst.logLevel.logDBG, "GetPatientName", "患者番号に対応する氏名取得 Start")

        ' The function returns Nothing when no basic-info row exists for the box's text. Callers
        ' write that to the name label, and ChkData treats an empty label beside a filled box as
        ' E0015.
        GetPatientName = Nothing

        Try

            Using xtiBas As New clsXTI_BASICINFO

                ' getPatientOneRecDa is called with whatever the box holds, including an empty
                ' string.
                Dim da As DataTable = xtiBas.getPatientOneRecDa(prTxtCtrl.Text)
                If da.Rows.Count > 0 Then GetPatientName = da.Rows(0).Item("PATIENT_NM").ToString

            End Using

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 患者更新可チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ChkUsePatient() As Integer
        log(clsSysMst.logLevel.logDBG, "ChkUsePatient", "患者更新可チェック Start")

        ' The result is 0 when chkStartStatus returns True for the gathered patients, 1 when it
        ' returns False, and stays -1 when the query finds no patient at all. UpdProc merges only
        ' on 1, and does nothing, with no message, on -1.
        ChkUsePatient = -1

        Dim da As DataTable = Nothing
        Dim al As ArrayList = Nothing

        Try

            da = New DataTable
            al = New ArrayList

            Using db As New clsDB(clsSysMst.ctlConfigData, False)

                ' The query gathers the patient numbers the merge touches: the two patients
                ' themselves, any patient whose RELATION_PATIENT_NO is either of them, and the
                ' PATIENT_NO of any MTI_CB_CHILD row whose CHD_PATIENT_NO is either of them. These
                ' match the references Upd_PATNO rewrites, and UNION with DISTINCT lists each
                ' number once.
                db.setSQLDa("SELECT DISTINCT " & _
                            "		AL.PATIENT_NO " & _
                            " FROM " & _
                            "		( " & _
                            "		SELECT " & _
                            "			PATIENT_NO " & _
                            "		FROM " & _
                            "			XTI_BASICINFO " & _
                            "		WHERE " & _
                            "			(PATIENT_NO = @PATIENT_NO_BFR " & _
                            "			 OR " & _
                            "			 PATIENT_NO = @PATIENT_NO_AFT) " & _
                            "		OR" & _
                            "				(RELATION_PATIENT_NO = @PATIENT_NO_BFR " & _
                            "			 OR " & _
                            "			 RELATION_PATIENT_NO = @PATIENT_NO_AFT) " & _
                            "		UNION " & _
                            "		SELECT " & _
                            "			PATIENT_NO " & _
                            "		FROM " & _
                            "			MTI_CB_CHILD " & _
                            "		WHERE " & _
                            "			(CHD_PATIENT_NO = @PATIENT_NO_BFR " & _
                            "			 OR " & _
                            "			 CHD_PATIENT_NO = @PATIENT_NO_AFT) " & _
                            "		) AS AL ")


                db.setParamDa("@PATIENT_NO_BFR", clsDB.Enum_dbType.STRING)
                db.setParamDa("@PATIENT_NO_AFT", clsDB.Enum_dbType.STRING)

                db.setValDa("@PATIENT_NO_BFR", msk002MAX090F010.Text)
                db.setValDa("@PATIENT_NO_AFT", msk006MAX090F010.Text)
                db.execQueryDa(da)

                If da.Rows.Count > 0 Then

                    ' Each PATIENT_NO is added to al, and the whole array goes to chkStartStatus
                    ' in one call.
                    For Each dl As DataRow In da.Rows
                        al.Add(dl("PATIENT_NO"))
                    Next

                    'DBの使用状況チェック
                    If chkStartStatus(al.ToArray) = True Then
                        ChkUsePatient = 0
                    Else
                        ChkUsePatient = 1
                    End If

                End If

            End Using

        Catch ex As Exception
            Throw
        Finally
            If Not da Is Nothing Then da.Dispose()
            da = Nothing
            If Not al Is Nothing Then al.Clear()
            al = Nothing
        End Try

    End Function

#End Region

#Region "更新処理"

    ''' <summary>
    ''' 更新処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub UpdProc()
        log(clsSysMst.logLevel.logDBG, "UpdProc", "更新処理 Start")

        ' The merge runs only after three gates in order: ChkData must pass, the user must answer
        ' Yes to a confirmation whose default button is the second one (No), and ChkUsePatient
        ' must return 1.
        Try

            'チェック
            If ChkData() Then

                '確認のメッセージボックスを表示
                If confMsg("Q0005", MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, New String() {"患者番号を統合", Nothing}) = MsgBoxResult.Yes Then

                    ' ChkUsePatient uses its own connection, so the in-use check finishes before
                    ' UpdData opens the merge transaction.
                    Select Case ChkUsePatient()
                        Case 0
                            '選択患者が使用されている
                            showMsg("E0019", New String() {"患者番号統合", Nothing})
                        Case 1
                            '統合処理
                            If UpdData() Then
                                ' The inputs are cleared only after a committed merge. If UpdData
                                ' returns False, the boxes keep their values and no message is
                                ' shown here.
                                ClearInput()
                                '登録成功
                                showMsg("I0006", New String() {"患者番号統合", Nothing})
                            End If
                        ' A result of -1 (no patients found by ChkUsePatient) lands here and ends
                        ' the update without a message.
                        Case Else
                    End Select

                End If

            End If

        Catch ex As Exception
            Throw
        End Try

    End Sub

#End Region

#Region "子画面処理後の処理"

    ''' <summary>
    ''' 子画面処理後に呼ばれる処理
    ''' </summary>
    ''' <param name="ret">frmBase.Enum_FormReturn</param>
    ''' <param name="de">Dictionary</param>
    ''' <remarks></remarks>
    Public Overrides Sub rcvData(ByVal ret As XCM.frmBase.Enum_FormReturn, ByVal de As System.Collections.DictionaryEntry)

        log(clsSysMst.logLevel.logDBG, "rcvData", "子画面処理後の処理 Start")

        Try

            Dim key As String = Nothing
            Dim plPATIENT_NAME As String = Nothing

            'OKの場合（退院処理選択画面から戻ってきた場合）
            If ret = Enum_FormReturn.OK Then

                ' The key is the screen ID the lookup was opened with: ID1 from the source button
                ' or from F1 on the source box, and ID2 for the target. It therefore names the box
                ' to fill.
                key = de.Key.ToString
                If key = CST_SHOW_XSP010F010_ID1 Then

                    ' PATIENT_NO is read from de.Value through late binding. The label is filled
                    ' directly here, and when focus later returns to the box, its GotFocus value
                    ' matches this text, so Validated does not look the name up again.
                    msk002MAX090F010.Text = de.Value.PATIENT_NO

                    '患者氏名取得
                    plPATIENT_NAME = GetPatientName(msk002MAX090F010)
                    lbl003MAX090F010.Text = plPATIENT_NAME


                ElseIf key = CST_SHOW_XSP010F010_ID2 Then
                    msk006MAX090F010.Text = de.Value.PATIENT_NO

                    '患者氏名取得
                    plPATIENT_NAME = GetPatientName(msk006MAX090F010)
                    lbl007MAX090F010.Text = plPATIENT_NAME

                Else

                End If
            End If

        Catch ex As Exception
            ' Errors are reported through ErrorProc and not rethrown.
            ErrorProc(ex, True)
        End Try

    End Sub

#End Region


#Region "Ｆ１キー押下処理"

    ''' <summary>
    ''' Ｆ１キー押下処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function F1KeyProc() As Boolean

        log(clsSysMst.logLevel.logDBG, "F1KeyProc", "Ｆ１キー押下処理 Start")

        Try

            Try
                Me.Cursor = Cursors.WaitCursor

                'アクティブコントロールがマスクテキストボックスの場合
                If TypeOf Me.ActiveControl Is XCM.BT_Mask Then

                    ' F1 opens the same lookup as the buttons and picks the screen ID from
                    ' whichever of the two number boxes is active, so rcvData later fills that
                    ' same box.
                    Select Case True
                        Case Me.ActiveControl Is msk002MAX090F010
                            cliXSP010F010 = New XSP.XSP010F010(CST_SHOW_XSP010F010_ID1, msk002MAX090F010.Name, XSP.XSP010F010.Enum_XSP010F010_Prd.Normal)
                        Case Me.ActiveControl Is msk006MAX090F010
                            cliXSP010F010 = New XSP.XSP010F010(CST_SHOW_XSP010F010_ID2, msk006MAX090F010.Name, XSP.XSP010F010.Enum_XSP010F010_Prd.Normal)
                        Case Else
                    End Select

                    '次の画面へ
                    nextForm(cliXSP010F010)

                End If

                ' True is returned whenever no exception occurs, whether or not a BT_Mask was
                ' active. If an exception occurs first, it is reported and the function ends with
                ' the default False.
                Return True

            Catch ex As Exception
                ErrorProc(ex, True)

            End Try

        Finally
            ' The outer Finally restores the cursor even when the inner Catch itself throws.
            Me.Cursor = Cursors.Default
        End Try

    End Function

#End Region

End Class

Imports XCM
Imports XCM.clsSysMst

''' <summary>
''' 貸出履歴削除（返却済の貸出履歴 MTI_LEND を、科歴・貸出物ごとに新しい方から指定回数分残して削除）
''' </summary>
Public Class MAX040F010

#Region "イベント処理"
    ''' <summary>
    ''' 画面が開いた時
    ''' </summary>
    Private Sub MAX040F010_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        Call log(logLevel.logNML, "MAX040F010_Load", "貸出履歴削除画面＿初期設定 Start")

        Try
            '　初期表示処理
            Call ClearInput()

        Catch ex As Exception
            ' If the initial clearing fails, the error is reported first and CancelProc then runs,
            ' so the screen is not left half set up.
            Call ErrorProc(ex, True)
            Call CancelProc()
        End Try

    End Sub

    ''' <summary>
    ''' 画面が閉じる時
    ''' </summary>
    Private Sub MAX040F010_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Call log(logLevel.logNML, "MAX040F010_FormClosing", "貸出履歴削除画面＿閉じる Start")

        Try
            ' The False argument is passed on unchanged to the shared closing routine. Any
            ' exception it raises is reported and does not reach the Load or Close event chain.
            Call FormClosingProc(False) '処理終了前処理

        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' 削除条件の切替え
    ''' </summary>
    Private Sub rdo003MAX040F010_CheckedChanged(sender As Object, e As System.EventArgs) Handles rdo003MAX040F010.CheckedChanged

        Call log(logLevel.logDBG, "rdo003MAX040F010_CheckedChanged", "削除条件切替え Start")

        Try
            ' The radio button's checked state picks the mode. Checked means delete by count only,
            ' and unchecked means delete by return date plus count.
            Call setCtlStatus(rdo003MAX040F010.Checked)

        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try

    End Sub
#End Region

#Region "内部処理"
    ''' <summary>
    ''' 入力項目の初期化
    ''' </summary>
    Private Sub ClearInput()

        Call log(logLevel.logDBG, "ClearInput", "入力項目初期化 Start")

        Try
            ' CheckedChanged fires only when the value actually changes. If rdo003 is already
            ' checked, setting it to True raises no event, so setCtlStatus is also called directly
            ' below.
            rdo003MAX040F010.Checked = True
            Call setCtlStatus(True)

            ' 回数は空欄にして入力させる
            nud004MAX040F010.Text = Nothing
            ' DateTime.MinValue marks an empty return date, and ChkData tests for exactly this
            ' value.
            dte007MAX040F010.DateValue = DateTime.MinValue
            nud010MAX040F010.Text = Nothing

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 削除条件ごとの入力可否
    ''' </summary>
    ''' <param name="pStatus">True:回数指定 / False:返却日指定</param>
    Private Sub setCtlStatus(ByVal pStatus As Boolean)

        Call log(logLevel.logDBG, "setCtlStatus", "入力可否設定 Start")

        Try
            ' True enables only the count box used by count mode. False enables the date and the
            ' second count box instead.
            nud004MAX040F010.Enabled = pStatus
            dte007MAX040F010.Enabled = Not pStatus
            nud010MAX040F010.Enabled = Not pStatus

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <returns>True:正常 / False:エラー</returns>
    Private Function ChkData() As Boolean

        Call log(logLevel.logDBG, "ChkData", "入力チェック Start")

        Try
            ' Only the controls of the current mode are checked, so a blank box in the disabled
            ' mode never raises an error.
            If rdo003MAX040F010.Checked Then
                '回数
                If String.IsNullOrEmpty(nud004MAX040F010.Text) Then
                    Call addErrList("E0016", nud004MAX040F010.Name, "回数", New String() {"回数", Nothing})
                End If
            Else
                '返却日
                If dte007MAX040F010.DateValue = DateTime.MinValue Then
                    Call addErrList("E0016", dte007MAX040F010.Name, "返却日", New String() {"返却日", Nothing})
                End If
                '回数
                If String.IsNullOrEmpty(nud010MAX040F010.Text) Then
                    Call addErrList("E0016", nud010MAX040F010.Name, "回数", New String() {"回数", Nothing})
                End If
            End If

            ' Errors are collected by addErrList and shown together here. False makes UpdProc skip
            ' the confirmation and the delete.
            If getErrCount() > 0 Then
                Call nextErrForm()
                Return False
            End If

            Return True

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 貸出履歴削除
    ''' </summary>
    ''' <returns>削除件数</returns>
    Private Function DelData() As Integer

        Call log(logLevel.logDBG, "DelData", "貸出履歴削除 Start")

        Dim arlKey As New ArrayList
        Dim intTimes As Integer = 0
        Dim blnBackDt As Boolean = Not rdo003MAX040F010.Checked
        ' .Date drops any time part, so the filter compares whole days.
        Dim dtmBackDt As Date = dte007MAX040F010.DateValue.Date
        Dim intCnt As Integer = 0

        Try
            If blnBackDt Then
                ' Each mode reads its own count box. In date mode, nud010 supplies the count and
                ' nud004 is ignored.
                intTimes = CInt(nud010MAX040F010.Value)
            Else
                intTimes = CInt(nud004MAX040F010.Value)
            End If

            Using db As New clsDB(ctlConfigData, False)
                Try
                    ' The key search and every delete run in one transaction, so either all
                    ' deletions are kept or none are.
                    db.ctlTran(clsDB.Enum_TranCtl.tranStart)

                    '返却済の貸出履歴がある科歴・貸出物
                    If blnBackDt Then
                        ' Date mode passes the return date to the key search too, so only keys
                        ' matching that date are selected.
                        db.setSQL(sqlMAX040F010.sqlSel_MTI_LEND_CND2)
                        db.setParam(sqlMAX040F010.prmBACK_DT, clsDB.Enum_dbType.DATE)
                        db.setVal(sqlMAX040F010.prmBACK_DT, dtmBackDt)
                    Else
                        db.setSQL(sqlMAX040F010.sqlSel_MTI_LEND_CND1)
                    End If
                    ' arlKey is filled with one record per patient, department stay, CH and lend
                    ' item. Each record drives one delete statement below.
                    db.execQuery(GetType(datMAX040F010_MTI_LEND_Rec), arlKey, False)

                    '科歴・貸出物ごとに、新しい方から指定回数分を残して削除
                    For Each rec As datMAX040F010_MTI_LEND_Rec In arlKey
                        If blnBackDt Then
                            db.setSQL(sqlMAX040F010.sqlDel_MTI_LEND_CND2)
                        Else
                            db.setSQL(sqlMAX040F010.sqlDel_MTI_LEND_CND1)
                        End If
                        ' Every parameter is declared and given a value again for each key after
                        ' setSQL, so each delete carries that key's values.
                        db.setParam(sqlMAX040F010.prmPATIENT_NO, clsDB.Enum_dbType.STRING)
                        db.setParam(sqlMAX040F010.prmHSP_HISTORY_NO, clsDB.Enum_dbType.INTEGER)
                        db.setParam(sqlMAX040F010.prmCH_NO, clsDB.Enum_dbType.INTEGER)
                        db.setParam(sqlMAX040F010.prmLENDITEM_CD, clsDB.Enum_dbType.STRING)
                        db.setParam(sqlMAX040F010.prmTIMES, clsDB.Enum_dbType.INTEGER)
                        db.setVal(sqlMAX040F010.prmPATIENT_NO, rec.PATIENT_NO)
                        db.setVal(sqlMAX040F010.prmHSP_HISTORY_NO, rec.HSP_HISTORY_NO, False)
                        db.setVal(sqlMAX040F010.prmCH_NO, rec.CH_NO, False)
                        db.setVal(sqlMAX040F010.prmLENDITEM_CD, rec.LENDITEM_CD)
                        db.setVal(sqlMAX040F010.prmTIMES, intTimes, False)
                        ' The return date is bound only in date mode, matching the CND2 delete
                        ' statement.
                        If blnBackDt Then
                            db.setParam(sqlMAX040F010.prmBACK_DT, clsDB.Enum_dbType.DATE)
                            db.setVal(sqlMAX040F010.prmBACK_DT, dtmBackDt)
                        End If
                        ' The affected rows add up across keys. For example, deletes that remove
                        ' 2, 0 and 5 rows give 7.
                        intCnt += db.execNonQuery(False)
                    Next

                    ' The commit runs only after every key has been processed. An exception before
                    ' this point goes to the rollback below.
                    db.ctlTran(clsDB.Enum_TranCtl.tranCom)

                Catch ex As Exception
                    ' The rollback runs only while a transaction is still open. The exception is
                    ' then rethrown to UpdProc.
                    If db.statTran() Then
                        db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                    End If
                    Throw
                End Try
            End Using

            Return intCnt

        Catch ex As Exception
            Throw
        Finally
            ' The key list is cleared on both the success path and the error path.
            arlKey.Clear()
            arlKey = Nothing
        End Try

    End Function
#End Region

#Region "オーバーライド"
    ''' <summary>更新処理</summary>
    Protected Overrides Sub UpdProc()

        Call log(logLevel.logDBG, "UpdProc", "更新処理 Start")

        Dim intCnt As Integer = 0

        Try
            '入力チェック
            If ChkData() Then

                ' Button2 makes No the default button, so pressing Enter does not delete anything.
                If Me.confMsg("Q0005", MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, New String() {"貸出履歴を削除", Nothing}) = MsgBoxResult.Yes Then

                    intCnt = DelData()

                    ' A zero total, which includes the case where no keys were found, shows
                    ' message E0004 instead of the completion message.
                    If intCnt = 0 Then
                        Me.showMsg("E0004")
                    Else
                        '完了メッセージ
                        Me.showMsg("I0006", New String() {"貸出履歴削除", "削除件数：" & intCnt.ToString("#,##0") & "件"})
                    End If

                End If
            End If

        Catch ex As Exception
            Throw
        End Try

    End Sub
#End Region

End Class

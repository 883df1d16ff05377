' Deletes older returned lending-history rows from LTI_LENDINFO and keeps only the newest N rows
' of each patient / managed-item / serial group. Rows are either counted across all returned rows,
' or deleted only when returned before a chosen date. The radio button picks the mode, and
' setCtlStatus enables the matching inputs. The Execute button and F7 both run chkData, ask for
' confirmation, then call exeProc. exeProc reads the candidate rows, ranks them within each group,
' and calls exeLendDel for every row past the keep count, all inside one transaction. Closing the
' form hands control back to the owner form held in pFrm.
Option Explicit On 
Option Infer Off
Imports XCM
Imports XCM.clsSysMst

Public Class LAX020F010
    Inherits LAX000F010

    '----------------------------------------------------------------------------
    '   メンバー変数宣言
    '----------------------------------------------------------------------------
    ''' <summary>親画面</summary>
    Private pFrm As frmBase = Nothing

    '----------------------------------------------------------------------------
    '   機能：コントロール配置処理
    '   引数：なし
    '   戻値：なし
    '----------------------------------------------------------------------------
    Public Sub New()

        ' 本呼び出しは、InitializeComponent() の呼び出しに必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    '----------------------------------------------------------------------------
    '   機能：フォームロード処理
    '   引数：sender  - オブジェクト
    '         e       - イベント
    '   戻値：なし
    '----------------------------------------------------------------------------
    Private Sub LAX020F010_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call log(logLevel.logNML, "LAX020F010_Load", "フォームロード START")

        Try
            ' The owner is kept so FormClosing can call setCloseFlg and backForm on it, so this
            ' form must be shown with a frmBase owner.
            Me.pFrm = Me.Owner

            ' Setting Checked raises CheckedChanged only when the value actually changes. The
            ' explicit setCtlStatus call covers the case where the button is already checked.
            rdo004LAX020F010.Checked = True
            setCtlStatus(rdo004LAX020F010.Checked)
            nud005LAX020F010.Select()

            ' Both counts start empty, so chkData reports them as missing until the user enters a
            ' value.
            nud005LAX020F010.Text = Nothing
            nud011LAX020F010.Text = Nothing

        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try
    End Sub

    '----------------------------------------------------------------------------
    '   機能：フォームクローズ処理
    '   引数：sender  - オブジェクト
    '         e       - イベント
    '   戻値：なし
    '----------------------------------------------------------------------------
    Private Sub LAX020F010_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Call log(logLevel.logNML, "LAX020F010_FormClosing", "フォームクローズ START")

        Try
            ' 前の画面を検索可能にする
            Me.pFrm.setCloseFlg()
            '前画面へ遷移
            Me.pFrm.backForm(False)

        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try
    End Sub

    '----------------------------------------------------------------------------
    '   機能：実行クリックイベント処理
    '   引数：sender  - オブジェクト
    '         e       - イベント
    '   戻値：なし
    '----------------------------------------------------------------------------
    Private Sub btn001LAX020F010_Click(sender As Object, e As System.EventArgs) Handles btn001LAX020F010.Click
        Call log(logLevel.logNML, "btn001LAX020F010_Click", "実行ボタンクリック START")

        Try

            '入力チェック
            If chkData() = False Then
                Exit Sub
            End If

            ' The list is only deleted when the user answers Yes. Any other answer leaves the data
            ' untouched.
            If Me.confMsg("Q0001", "画面の条件で貸出履歴を削除します。", Nothing) = MsgBoxResult.Yes Then

                ' The Finally block restores the default cursor even when exeProc throws.
                Me.Cursor = Cursors.WaitCursor

                '貸出履歴削除(実処理)
                Call Me.exeProc()

            End If

        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    '----------------------------------------------------------------------------
    '   機能：閉じるクリックイベント処理
    '   引数：sender  - オブジェクト
    '         e       - イベント
    '   戻値：なし
    '----------------------------------------------------------------------------
    Private Sub btn004LAX000F010_Click(sender As Object, e As System.EventArgs) Handles btn004LAX000F010.Click
        Call log(logLevel.logNML, "btn004LAX000F010_Click", "閉じるボタンクリック START")

        Try
            '終了処理
            Call EndProc()

        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try
    End Sub

    '----------------------------------------------------------------------------
    '   機能：ラジオボタン変更イベント処理
    '   引数：sender  - オブジェクト
    '         e       - イベント
    '   戻値：なし
    '----------------------------------------------------------------------------
    Private Sub rdo004LAX020F010_CheckedChanged(sender As Object, e As System.EventArgs) Handles rdo004LAX020F010.CheckedChanged
        ' Logs at normal level only when the radio button can take focus, meaning a change the
        ' user can see. Changes made while the form is still loading log at debug level.
        If Not sender Is Nothing AndAlso TypeOf sender Is Control AndAlso CType(sender, Control).CanFocus Then
            log(logLevel.logNML, "btn004LAX000F010_Click", "閉じるボタンクリック START")
        Else
            log(logLevel.logDBG, "btn004LAX000F010_Click", "閉じるボタンクリック START")
        End If

        Try
            ' CheckedChanged fires on both check and uncheck. Handling this one button is enough
            ' to follow both modes.
            setCtlStatus(rdo004LAX020F010.Checked)

        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try
    End Sub

    '----------------------------------------------------------------------------
    '   機能：入力チェック処理
    '   引数：なし
    '   戻値：入力チェック結果  - True:正常、False:エラー
    '----------------------------------------------------------------------------
    Private Function chkData() As Boolean
        Call log(logLevel.logDBG, "chkData", "入力チェック START")

        Try
            '*********************************************************************
            '   入力チェック
            '*********************************************************************
            If rdo004LAX020F010.Checked Then
                '　回数
                If String.IsNullOrEmpty(nud005LAX020F010.Text) Then
                    Me.addErrList("E0001", nud005LAX020F010.Name, "回数入力（貸出中＋返却済）", Nothing)
                End If
            Else
                '　返却日
                If String.IsNullOrEmpty(dte008LAX020F010.Text) Then
                    Me.addErrList("E0001", dte008LAX020F010.Name, "返却日入力（返却日指定）", Nothing)
                End If
                '　回数
                If String.IsNullOrEmpty(nud011LAX020F010.Text) Then
                    Me.addErrList("E0001", nud011LAX020F010.Name, "回数入力（返却日指定）", Nothing)
                End If
            End If

            ' Returning False makes both callers stop before the confirmation dialog.
            If getErrCount() > 0 Then
                Call nextErrForm()
                Return False
            End If

            Return True

        Catch ex As Exception
            Throw
        End Try

    End Function

    '----------------------------------------------------------------------------
    '   機能：終了処理
    '   引数：なし
    '   戻値：なし
    '----------------------------------------------------------------------------
    Private Sub EndProc()
        Call log(logLevel.logDBG, "EndProc", "終了処理 START")

        Try

            ' Turning validation off keeps the Validating handler of the focused control from
            ' running or blocking the close.
            Me.AutoValidate = AutoValidate.Disable
            Me.Close()

        Catch ex As Exception
            Throw
        End Try
    End Sub

    '----------------------------------------------------------------------------
    '   機能：実行処理
    '   引数：なし
    '   戻値：なし
    '----------------------------------------------------------------------------
    Private Sub exeProc()
        Call log(logLevel.logDBG, "exeProc", "実行メソッド START")

        Dim dtLendInfoLock As System.Data.DataTable = Nothing
        Dim lngGetCnt As Long = 0L
        Dim lngProcCnt As Long = 0L
        Dim lngErrCnt As Long = 0L

        Dim strChkPatient As String = Nothing
        Dim strChkMngCd As String = Nothing
        Dim intChkSerial As Integer = 0

        Dim intLendSerial As Integer = 0

        Try
            dtLendInfoLock = New System.Data.DataTable
            Using db As New clsDB(ctlConfigData, False)

                ' 貸出情報対象データを取得
                db.setSQLDa(" SELECT PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO, BACK_DT" & _
                            " FROM LTI_LENDINFO " & _
                            " WHERE NOT BACK_DT IS NULL" & _
                            " ORDER BY PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO DESC", False)
                ' All candidates are loaded before the transaction starts. exeLendDel therefore
                ' re-reads each row under a lock before deleting it.
                db.execQueryDa(dtLendInfoLock)

                ' Every deletion in the loop shares this one transaction.
                db.ctlTran(clsDB.Enum_TranCtl.tranStart, True) ' トランザクション開始

                Try
                    For Each dr As System.Data.DataRow In dtLendInfoLock.Rows
                        lngGetCnt += 1

                        ' The first row seeds the group keys. Later rows are compared against
                        ' them.
                        If lngGetCnt = 1 Then
                            strChkPatient = dr("PATIENT_NO").ToString()
                            strChkMngCd = dr("MNGITEM_CD").ToString()
                            intChkSerial = CInt(dr("SERIAL_NO").ToString())
                        End If

                        intLendSerial = CInt(dr("LENDSERIAL_NO").ToString())

                        '*********************************************************************
                        '　①　キー項目が変わったか
                        '*********************************************************************
                        If strChkPatient <> dr("PATIENT_NO").ToString() OrElse _
                           strChkMngCd <> dr("MNGITEM_CD").ToString() OrElse _
                           (intChkSerial <> CDbl(dr("SERIAL_NO").ToString())) Then

                            lngGetCnt = 1
                            strChkPatient = dr("PATIENT_NO").ToString()
                            strChkMngCd = dr("MNGITEM_CD").ToString()
                            intChkSerial = CInt(dr("SERIAL_NO").ToString())

                        End If

                        If (rdo004LAX020F010.Checked = True) Then
                            '*********************************************************************
                            '　②-1　貸出中＋返却済　チェック
                            '*********************************************************************
                            If lngGetCnt > CInt(nud005LAX020F010.Text) Then

                                '   貸出履歴削除
                                If exeLendDel(db, strChkPatient, strChkMngCd, intChkSerial, intLendSerial) = False Then
                                    lngErrCnt += 1
                                End If
                                ' lngProcCnt counts every attempted deletion, including the ones
                                ' that failed on a lock. lngErrCnt counts only the failures.
                                lngProcCnt += 1

                            End If
                        Else
                            '*********************************************************************
                            '　②-2　返却日指定　チェック
                            '*********************************************************************
                            If CDate(dr("BACK_DT")).ToString("yyyy/MM/dd") < dte008LAX020F010.DateValue.ToString("yyyy/MM/dd") Then

                                ' The rank counts every returned row in the group, including those
                                ' returned on or after the date. Example: keep count 1, rank 1
                                ' returned after the date and rank 2 returned before it gives only
                                ' rank 2 deleted.
                                If lngGetCnt > CInt(nud011LAX020F010.Text) Then
                                    '   貸出履歴削除
                                    If exeLendDel(db, strChkPatient, strChkMngCd, intChkSerial, intLendSerial) = False Then
                                        lngErrCnt += 1
                                    End If
                                    lngProcCnt += 1
                                End If
                            End If
                        End If

                    Next

                    ' A lock failure in exeLendDel returns False instead of throwing, so the other
                    ' deletions are still committed. Any exception rolls back every deletion made
                    ' in this run.
                    db.ctlTran(clsDB.Enum_TranCtl.tranCom, False) ' トランザクション終了（コミット）

                Catch ex As Exception
                    ' Rollback is attempted only while a transaction is reported as open.
                    If db.statTran() Then
                        db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False) ' トランザクション終了（ロールバック）
                    End If

                    Throw
                End Try

            End Using

            ' The message depends on the number of attempted deletions, not successful ones. When
            ' lock failures exist, the I0006 text reports them inside the total.
            If (lngProcCnt = 0) Then
                Call showMsg("E0004")
                ' # $A = 0 の場合、処理対象データがありません。
                ' メッセージＩＤ： E0004
            Else
                Me.showMsg("I0006", "貸出履歴削除", "処理件数：" & lngProcCnt & "件（内：エラー" & lngErrCnt & "件）")
                '処理が終了しました。 # $A #
                'メッセージＩＤ： I0006
            End If

            ' Focus goes back to the first input of the active mode, ready for another run.
            If (rdo004LAX020F010.Checked = True) Then
                nud005LAX020F010.Focus()
            Else
                dte008LAX020F010.Focus()
            End If

            If dtLendInfoLock IsNot Nothing Then dtLendInfoLock.Dispose()

        Catch ex As Exception
            Throw
        Finally
            dtLendInfoLock = Nothing
        End Try
    End Sub

    '----------------------------------------------------------------------------
    '   機能：貸出情報削除処理
    '   引数：db         - データベースへのコネクション
    '         pPatient   - チェック用患者ＩＤ
    '         pMngCd     - チェック用管理項目コード
    '         pSerial    - チェック用シリアル
    '         pLendSerial- チェック用貸出シリアル
    '   戻値：True:成功、False:失敗
    '----------------------------------------------------------------------------
    Private Function exeLendDel(ByVal db As clsDB, ByVal pPatient As String, ByVal pMngCd As String, ByVal pSerial As Integer, ByVal pLendSerial As Integer) As Boolean
        Call log(logLevel.logDBG, "exeLendDel", "貸出情報削除（レコードロック→削除） START")

        Dim arlLendInfoLock As System.Collections.ArrayList = Nothing

        Try
            arlLendInfoLock = New System.Collections.ArrayList

            ' 貸出情報取得（レコードロック）
            With db
                ' Within the caller's transaction, UPDLOCK with ROWLOCK holds an update lock on
                ' this single row until commit or rollback. NOWAIT makes SQL Server fail at once
                ' instead of waiting when another session holds the row.
                .setSQL(" SELECT " & _
                        "     PATIENT_NO " & _
                        "   , MNGITEM_CD " & _
                        "   , SERIAL_NO " & _
                        "   , LENDSERIAL_NO " & _
                        "   , SLIP_CD " & _
                        "   , LENDAIM_CD " & _
                        "   , LCT_CD " & _
                        "   , ISSUE_DT " & _
                        "   , EXPECTBACK_DT " & _
                        "   , URGEDBACK_DT " & _
                        "   , BACK_DT " & _
                        "   , BORROWER_CD " & _
                        "   , BORROWER_NM " & _
                        "   , TAKER_CD " & _
                        "   , TAKER_NM " & _
                        "   , LENDCLERK_CD " & _
                        "   , PERSONOFBACK_CD " & _
                        "   , BACKCLERK_CD " & _
                        "   , REMARKS " & _
                        "   , LENDCMB1 " & _
                        "   , LENDCMB2 " & _
                        "   , LENDTEXT1 " & _
                        "   , LENDTEXT2 " & _
                        "   , LENDCHK1 " & _
                        "   , LENDCHK2 " & _
                        "   , LASTUPDUSER_CD " & _
                        "   , LASTUPD_DT " & _
                        " FROM " & _
                        "     LTI_LENDINFO WITH(UPDLOCK,ROWLOCK,NOWAIT) " & _
                        " WHERE " & _
                        "     PATIENT_NO =@PATIENTNO" & _
                        " AND MNGITEM_CD =@MNGITEM_CD" & _
                        " AND SERIAL_NO =@SERIAL_NO" & _
                        " AND LENDSERIAL_NO =@LENDSERIAL_NO")

                .setParam("@PATIENTNO", clsDB.Enum_dbType.STRING)
                .setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                .setParam("@SERIAL_NO", clsDB.Enum_dbType.INTEGER)
                .setParam("@LENDSERIAL_NO", clsDB.Enum_dbType.INTEGER)

                .setVal("@PATIENTNO", pPatient)
                .setVal("@MNGITEM_CD", pMngCd)
                .setVal("@SERIAL_NO", pSerial)
                .setVal("@LENDSERIAL_NO", pLendSerial)

                Try
                    .execQuery(GetType(datLAX020F010_LendInfo_Lock), arlLendInfoLock)

                Catch exSql As System.Data.SqlClient.SqlException When exSql.Number = 1222

                    Return False

                Catch ex As Exception
                    Throw
                End Try

                ' If the row disappeared after exeProc read it, nothing is deleted, and the method
                ' still returns True.
                If arlLendInfoLock IsNot Nothing AndAlso arlLendInfoLock.Count > 0 Then
                    ' 貸出情報データ削除
                    .setSQL(" DELETE FROM " & _
                            "     LTI_LENDINFO " & _
                            " WHERE " & _
                            "     PATIENT_NO =@PATIENTNO" & _
                            " AND MNGITEM_CD =@MNGITEM_CD" & _
                            " AND SERIAL_NO =@SERIAL_NO" & _
                            " AND LENDSERIAL_NO =@LENDSERIAL_NO")

                    ' The DELETE uses the same four key values as the locking SELECT, so it
                    ' removes exactly the row now locked.
                    .setParam("@PATIENTNO", clsDB.Enum_dbType.STRING)
                    .setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                    .setParam("@SERIAL_NO", clsDB.Enum_dbType.INTEGER)
                    .setParam("@LENDSERIAL_NO", clsDB.Enum_dbType.INTEGER)

                    .setVal("@PATIENTNO", pPatient)
                    .setVal("@MNGITEM_CD", pMngCd)
                    .setVal("@SERIAL_NO", pSerial)
                    .setVal("@LENDSERIAL_NO", pLendSerial)

                    .execNonQuery()
                End If

            End With

            Return True

        Catch ex As Exception
            Throw
        Finally
            ' The locked-row list is emptied and released whether the method returns or throws.
            If arlLendInfoLock IsNot Nothing Then arlLendInfoLock.Clear()
            arlLendInfoLock = Nothing
        End Try

    End Function

    '----------------------------------------------------------------------------
    '   機能：チェックボックス変更時のコントロールのEnabled設定処理
    '   引数：pStatus  - 状態
    '   戻値：なし
    '----------------------------------------------------------------------------
    Private Sub setCtlStatus(ByVal pStatus As Boolean)
        Call log(logLevel.logDBG, "setCtlStatus", "チェックボックス変更時のコントロールのEnabled設定 START")

        Try

            ' True enables the count for the all-returned mode. False enables the date and count
            ' for the date mode. Only the active mode can be edited, and chkData reads only those
            ' inputs.
            nud005LAX020F010.Enabled = pStatus
            dte008LAX020F010.Enabled = Not pStatus
            nud011LAX020F010.Enabled = Not pStatus

            ' Focus moves to the first input of the mode just enabled.
            If pStatus = True Then
                nud005LAX020F010.Focus()
            Else
                dte008LAX020F010.Focus()
            End If

        Catch ex As Exception
            Throw
        End Try

    End Sub

    '----------------------------------------------------------------------------
    '   機能：F12キー押下時の処理
    '   引数：なし
    '   戻値：True:成功、False:失敗
    '----------------------------------------------------------------------------
    Public Overrides Function F12KeyProc() As Boolean
        Call log(logLevel.logNML, "F12KeyProc", "F12キークリック START")

        Try
            ' 閉じるFunction実行
            Call EndProc()

            ' 基本製スーパークラスの処理を実行
            Return MyBase.F12KeyProc()

        Catch ex As Exception
            Throw
        End Try
    End Function

    '----------------------------------------------------------------------------
    '   機能：F7キー押下時の処理
    '   引数：なし
    '   戻値：True:成功、False:失敗
    '----------------------------------------------------------------------------
    Public Overrides Function F7KeyProc() As Boolean
        Call log(logLevel.logNML, "F7KeyProc", "F7キークリック START")

        Try
            '入力チェック
            If chkData() = False Then
                ' Exit Try skips the confirmation and the base call. The function then ends
                ' without a Return and yields False, as it also does after ErrorProc handles an
                ' exception.
                Exit Try
            End If

            If Me.confMsg("Q0001", "画面の条件で貸出履歴を削除します。", Nothing) = MsgBoxResult.Yes Then

                Me.Cursor = Cursors.WaitCursor

                '貸出履歴削除(実処理)
                Call Me.exeProc()

            End If

            ' The base F7 handling runs once the confirmation step is over, whether the user
            ' answered Yes or No.
            Return MyBase.F7KeyProc()

        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Function

End Class

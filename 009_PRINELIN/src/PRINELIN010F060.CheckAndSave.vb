' Saves edits to, or deletes, one managed-item record shown on this form, and reports the outcome
' back through retArData as clsPRINELIN010_FLG entries. chkData validates the input and the
' lending and child-volume rules and asks for confirmation. exeFunc then copies the screen into
' datMainMngInfo with setExeWork, opens a clsDB, runs the lock checks in chkFind_UpdMngInfo and,
' for deletes, chkFind_LendInfoSelLock, and runs the UPDATE or DELETE statements in one
' transaction. When a lock check finds the record gone, it records a flag entry for the caller and
' closes the form with BACK. setComboValue and setLendInfo only fill controls.
Imports System.Data.SqlClient
Imports BCP.DataUtility.StringUtility
Imports XCM
Imports XSP


Partial Public Class PRINELIN010F060
    Inherits PRINELIN000F010

#Region "登録処理"

    ''' <summary>「変更」または「削除」を実行します。</summary>
    ''' <param name="pUpdFlg">「変更」の場合:true、「削除」の場合:false</param>
    ''' <returns>「実行処理」が終了した場合:True、それ以外:False</returns>
    Private Function exeFunc(ByVal pUpdFlg As Boolean) As Boolean
        ' Returns True only after the transaction has been committed. Returns False when a lock
        ' check fails, rolling back first if a transaction is open. Any exception raised inside
        ' the database work triggers a rollback and is then rethrown to the caller.
        log(clsSysMst.logLevel.logDBG, "exeFunc", "実行処理 START")

        Dim wRtMode As Boolean = False
        Dim wWork As String = Nothing
        Dim wArr As ArrayList = Nothing

        Try
            ' Collects the flag entries built by the delete-path lock check. They are appended to
            ' retArData only after both DELETE statements have run, so a delete that throws adds
            ' nothing from this list.
            wArr = New ArrayList

            '更新データの退避（エラー時に必要）
            setExeWork()

            ' The Using block disposes the connection object on every exit, including the early
            ' Return False paths inside it.
            Dim db As New clsDB(clsSysMst.ctlConfigData, False)
            Using db

                With db
                    Try

                        ' The update path passes Nothing for the result list because
                        ' chkFind_UpdMngInfo writes its update entries straight into retArData.
                        ' The delete path must pass wArr, because with pUpdFlg False that method
                        ' adds to the list it is given.
                        If pUpdFlg Then

                            ' 更新処理排他チェック
                            ' 排他エラーの場合は後続処理を実施しないこと
                            If chkFind_UpdMngInfo(db, pUpdFlg, Nothing) = False Then
                                ' トランザクション制御
                                If .statTran = True Then
                                    ' The lock check runs before this method starts a transaction,
                                    ' so a rollback is only attempted when statTran shows one is
                                    ' already open.
                                    .ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                                End If
                                ' chkFind_UpdMngInfo has already shown its message and called
                                ' EndProc before this False is returned.
                                Return False
                            End If


                            'トランザクション制御開始
                            If Not .statTran Then
                                ' The statements below first update every editable column of the
                                ' one row matched by patient, item code and serial. When the text
                                ' in txt016 differs from Shown_Byoreki_no, they also copy
                                ' BYOREKI_NO to every row of the same patient and item that shares
                                ' the edited row's group key. That key is VOLUMEKEY, or SERIAL_NO
                                ' when VOLUMEKEY is null. For example, if the edited row has
                                ' VOLUMEKEY 3, the second statement updates rows whose VOLUMEKEY
                                ' is 3 and rows with a null VOLUMEKEY and SERIAL_NO 3.
                                .ctlTran(clsDB.Enum_TranCtl.tranStart, False)
                            End If

                            'クエリをセット
                            .setSQL(" UPDATE LTI_MNGITEMINFO  SET  BYOREKI_NO = @BYOREKI_NO ,FIRSTRECEIVING_DT = @FIRSTRECEIVING_DT ,LASTRECEIVING_DT = @LASTRECEIVING_DT ,RECIPIENT_CD = @RECIPIENT_CD ,KEEPLCT_CD = @KEEPLCT_CD ,MNGSTATUS_CD = @MNGSTATUS_CD ,REMARKS = @REMARKS ,DATE1 = @DATE1 ,DATE2 = @DATE2 ,DOCTOR_CD = @DOCTOR_CD ,MNGITEMCMB1 = @MNGITEMCMB1 ,MNGITEMCMB2 = @MNGITEMCMB2 ,MNGITEMTEXT1 = @MNGITEMTEXT1 ,MNGITEMTEXT2 = @MNGITEMTEXT2 ,MNGITEMCHK1 = @MNGITEMCHK1 ,MNGITEMCHK2 = @MNGITEMCHK2 ,MNGITEMCHK3 = @MNGITEMCHK3 ,MNGITEMCHK4 = @MNGITEMCHK4 ,LASTUPDUSER_CD = @LASTUPDUSER_CD ,LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO =@PATIENT_NO AND MNGITEM_CD =@MNGITEM_CD AND SERIAL_NO =@SERIAL_NO", False)
                            'パラメータの設定
                            setSqlParam(db, Enum_SqlParamIndex.sqlUpdMngInfo, datMainMngInfo.SERIAL_NO, datMainMngInfo)
                            '更新処理
                            .execNonQuery(False)
                            ' 編集前の再来No.と等しくない場合（再来No.を編集した場合）に更新を行う。
                            If Shown_Byoreki_no <> Me.txt016PRINELIN010F060.Text Then
                                'クエリをセット
                                .setSQL(" UPDATE LTI_MNGITEMINFO SET BYOREKI_NO=@BYOREKI_NO ,LASTUPDUSER_CD = @LASTUPDUSER_CD ,LASTUPD_DT = @LASTUPD_DT WHERE PATIENT_NO=@PATIENT_NO AND MNGITEM_CD=@MNGITEM_CD AND CASE WHEN VOLUMEKEY IS NULL THEN SERIAL_NO ELSE VOLUMEKEY END= ( SELECT CASE WHEN VOLUMEKEY IS NULL THEN SERIAL_NO ELSE VOLUMEKEY END FROM LTI_MNGITEMINFO WHERE PATIENT_NO=@PATIENT_NO AND MNGITEM_CD=@MNGITEM_CD AND SERIAL_NO=@SERIAL_NO )", False)
                                'パラメータの設定
                                setSqlParam(db, Enum_SqlParamIndex.sqlUpdMngInfo_ByorekiNo, datMainMngInfo.SERIAL_NO, datMainMngInfo)
                                ' 再来No.の更新
                                .execNonQuery(False)
                            End If
                        Else

                            ' 更新処理排他チェック
                            ' 排他エラーの場合は後続処理を実行しないこと
                            If chkFind_UpdMngInfo(db, pUpdFlg, wArr) = False Then
                                ' トランザクション制御
                                If .statTran = True Then
                                    ' Same rollback rule as in the update path: the lock check
                                    ' itself may leave a transaction open.
                                    .ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                                End If
                                Return False
                            End If


                            ' 貸出情報の排他チェック
                            ' 貸出されている場合は後続処理を実行しないこと
                            If chkFind_LendInfoSelLock(db) = False Then
                                ' トランザクション制御
                                If .statTran = True Then
                                    ' Reached when the lend-info lock query reports False. Any
                                    ' earlier work in the open transaction is discarded.
                                    .ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                                End If
                                Return False
                            End If

                            'トランザクション制御開始
                            If Not .statTran Then
                                ' The delete removes the item row, then the lend rows with the
                                ' same patient, item and serial keys. Both happen in this one
                                ' transaction, and the commit after the branch applies them
                                ' together.
                                .ctlTran(clsDB.Enum_TranCtl.tranStart, False)
                            End If

                            'クエリをセット
                            .setSQL(" DELETE FROM LTI_MNGITEMINFO  WHERE PATIENT_NO =@PATIENT_NO AND MNGITEM_CD =@MNGITEM_CD AND SERIAL_NO =@SERIAL_NO", False)
                            'パラメータの設定
                            setSqlParam(db, Enum_SqlParamIndex.sqlDelMngInfo, datMainMngInfo.SERIAL_NO, Nothing)
                            '削除処理
                            .execNonQuery(False)

                            'クエリをセット
                            .setSQL(" DELETE FROM LTI_LENDINFO  WHERE PATIENT_NO =@PATIENT_NO AND MNGITEM_CD =@MNGITEM_CD AND SERIAL_NO =@SERIAL_NO", False)
                            'パラメータの設定
                            setSqlParam(db, Enum_SqlParamIndex.sqlDelLendInfo, datMainMngInfo.SERIAL_NO, Nothing)
                            '削除処理
                            .execNonQuery(False)

                            '返戻情報作成（PG以外）
                            For Each wData As clsPRINELIN010_FLG In wArr
                                ' Each entry carries PG_EXE_DELETE and the keys read under lock,
                                ' and a Copy of it is what is handed back to the caller.
                                retArData.Add(wData.Copy)
                            Next
                        End If

                        ' トランザクション制御
                        .ctlTran(clsDB.Enum_TranCtl.tranCom, False)

                    Catch ex As Exception
                        ' トランザクション制御
                        If .statTran Then
                            ' Rolls back whatever the failed statement left open before the
                            ' exception leaves, so no partial update or delete is committed.
                            db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                        End If
                        ' Rethrows the original exception, so the caller sees the real failure.
                        ' The Using block still disposes db.
                        Throw
                    End Try
                End With
            End Using

            ' Only reached after the commit inside the Using block has completed.
            Return True

        Catch ex As Exception
            Throw
        Finally
            wRtMode = False
        End Try

    End Function


    ''' <summary>貸出レコードの排他チェックを行います。</summary>
    ''' <param name="db">SQLServerに対しての処理を実装するインスタンス</param>
    ''' <returns>排他エラーなしの場合:true、排他エラーの場合:false</returns>
    Private Function chkFind_LendInfoSelLock(ByRef db As clsDB) As Boolean
        ' Runs the lend-info lock query for pValueSerialNo within the caller's db. The rows
        ' returned are not examined; only the fact that the statement completed is reported. On an
        ' exception it rolls back and rethrows, so the False value left in wQueryFlg never reaches
        ' the caller through a normal return.
        log(clsSysMst.logLevel.logDBG, "chkFind_LendInfoSelLock", "貸出レコード存在チェック（レコードロックでの確認も行う） START")

        ' SELECT結果格納オブジェクト
        Dim wAlData As ArrayList = Nothing
        Dim wInfData As clsPRINELIN010_FLG = Nothing
        Dim wData As clsPRINELIN010 = Nothing

        'クエリ発行フラグ
        Dim wQueryFlg As Boolean = False

        Try
            'オブジェクトのインスタンス化
            wAlData = New ArrayList
            wInfData = New clsPRINELIN010_FLG
            wData = New clsPRINELIN010
            With db
                'SQL作成
                .setSQL(sqlPRINELIN010F060.sqlPRINELIN010F060_LendInfo_Lock)
                'パラメータの設定
                setSqlParam(db, Enum_SqlParamIndex.sqlSelLendInfo_Lock, pValueSerialNo)
                ' The results fill wAlData, which is discarded in Finally without being read.
                db.execQuery(GetType(datPRINELIN010F060_LendInfo_Lock), wAlData)
                wQueryFlg = True
            End With

        Catch ex As Exception
            ' Rolls back the caller's transaction here, before exeFunc's own Catch sees the
            ' exception. That Catch then finds statTran already cleared or still set, depending on
            ' clsDB.
            db.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
            Throw
        Finally
            'オブジェクトの破棄
            If Not wInfData Is Nothing Then
                wInfData.Dispose()
            End If
            If Not wData Is Nothing Then
                wData.Dispose()
            End If
            wData = Nothing
            wInfData = Nothing
            wAlData = Nothing

            ' Assigning to the function name inside Finally sets the return value. When the Catch
            ' rethrows, the exception wins and this value is not observed.
            chkFind_LendInfoSelLock = wQueryFlg
        End Try

    End Function


    ''' <summary>照会削除データの更新処理排他をしているか</summary>
    ''' <param name="db">SQLServerに対しての処理を実装するインスタンス</param>
    ''' <param name="pUpdFlg">更新処理の場合:True、削除処理の場合:False</param>
    ''' <param name="DelarData">削除処理の場合の返戻情報格納先</param>
    ''' <returns>排他エラーない場合:True、排他エラーの場合:False</returns>
    Private Function chkFind_UpdMngInfo(ByRef db As clsDB, _
                                        ByVal pUpdFlg As Boolean, _
                                        Optional ByVal DelarData As ArrayList = Nothing) As Boolean
        ' Re-reads the target record under lock and decides what the caller should be told. An
        ' update that changed the number text queries the whole volume group. Any other call
        ' queries the single row by pValueSerialNo. When rows are found, it builds one flag entry
        ' listing them and returns True. When none are found, it shows E0003, records the screen
        ' keys, calls EndProc BACK and returns False. With pUpdFlg False, DelarData must be a
        ' list, because it is added to.
        log(clsSysMst.logLevel.logDBG, "chkFind_UpdMngInfo", "更新処理排他確認 START")

        'SELECT結果格納オブジェクト
        Dim wAlData As ArrayList = Nothing
        ' Holds the result that Finally assigns as the return value. It stays False unless a row
        ' was found.
        Dim wRtMode As Boolean = False

        Dim wData As clsPRINELIN010 = Nothing
        Dim wInfData As clsPRINELIN010_FLG = Nothing
        Dim wSqlData As datPRINELIN010F060_MngInfo_Lock
        Dim wSQL As String = Nothing
        Dim wBunsatu As String = Nothing
        Dim wErrProcName As String = Nothing

        Try
            wAlData = New ArrayList
            wInfData = New clsPRINELIN010_FLG

            '再来No. の更新があった場合は、管理物情報に含まれる可変項目の管理物のみを更新対象とする
            ' 更新処理の場合のみ
            If pUpdFlg AndAlso Shown_Byoreki_no <> Me.txt016PRINELIN010F060.Text Then
                '別冊で更新する可能性があるものも一緒に取得
                wBunsatu = getBunsatuGrpInKu()

                'UPDATEロックするときは、SELECT文に ',ROWLOCK,UPDLOCK,NOWAIT を指定する
                wSQL = sqlPRINELIN010F060.sqlPRINELIN010F060_MngInfo_BunsatuGrp_Lock.Replace("#JYOUKEN#", wBunsatu)
                ' db2 refers to the same instance as db, so setSQL through db2 and setSqlParam
                ' through db act on one command.
                Dim db2 As clsDB

                'SQL作成
                db2 = db
                db2.setSQL(wSQL, False)
                'パラメータの設定
                setSqlParam(db, Enum_SqlParamIndex.sqlSelMngInfo_ByorekiNo_Lock, -1)
                db2.execQuery(GetType(datPRINELIN010F060_MngInfo_Lock), wAlData, True)
                ' Rows found: one PG_EXE_UPDATE entry lists every row of the group, so the caller
                ' learns about all records whose number changes.
                If 0 < wAlData.Count Then
                    wInfData.pExeFlg = clsPRINELIN010_FLG.PG_EXE_UPDATE
                    For Each wSqlData In wAlData
                        '画面表示データの作成
                        wData = New clsPRINELIN010
                        wData.PATIENT_NO = wSqlData.PATIENT_NO
                        wData.MNGITEM_CD = wSqlData.MNGITEM_CD
                        wData.SERIAL_NO = wSqlData.SERIAL_NO
                        ' Each listed row carries the edited text, not the stored value, matching
                        ' what exeFunc writes with its group update.
                        wData.BYOREKI_NO = Me.txt016PRINELIN010F060.Text
                        ' A Copy is stored and the working instance disposed at once. The next
                        ' iteration then creates a fresh one, so Finally has nothing left to
                        ' dispose.
                        wInfData.pArMngItem.Add(wData.Copy)
                        wData.Dispose()
                        wData = Nothing
                    Next
                    '処理フラグのセット
                    retArData.Add(wInfData.Copy)
                    wRtMode = True
                Else
                    ' Group path with no rows: unlike the single-row path, this is flagged
                    ' PG_EXE_DELETE rather than PG_EXE_SAIKENSAKU, with the keys the screen was
                    ' opened with.
                    showMsg("E0003", "他端末で管理物情報が削除された", "更新")
                    wInfData.pExeFlg = clsPRINELIN010_FLG.PG_EXE_DELETE
                    '画面表示用データの作成
                    wData = New clsPRINELIN010
                    wData.PATIENT_NO = pValuePatientNo
                    wData.MNGITEM_CD = pValueMngInfo
                    wData.SERIAL_NO = pValueSerialNo
                    wInfData.pArMngItem.Add(wData.Copy)
                    'Mainに返すためにセット
                    retArData.Add(wInfData.Copy)

                    wData.Dispose()
                    wData = Nothing
                    ' Closes the form with BACK before returning False. exeFunc then returns False
                    ' without running any statement.
                    EndProc(frmBase.Enum_FormReturn.BACK)
                    wRtMode = False
                End If
                wSQL = Nothing
                db2 = Nothing
            Else
                '前回検索したキー値に該当するレコードが存在することのチェック
                '更新・削除処理用：UPDロック専用のSELECT文を発行する
                wSQL = sqlPRINELIN010F060.sqlPRINELIN010F060_MngInfo_Lock
                Dim db2 As clsDB

                db2 = db

                'UPDATEロックするときは、SELECT文に ',ROWLOCK,UPDLOCK,NOWAIT を指定する

                'SQL作成
                db2.setSQL(wSQL, False)
                'パラメータの設定
                setSqlParam(db, Enum_SqlParamIndex.sqlSelMngInfo_Lock, pValueSerialNo)
                db2.execQuery(GetType(datPRINELIN010F060_MngInfo_Lock), wAlData, True)

                ' Single-row path: the flag follows pUpdFlg. The entry goes to retArData for
                ' updates and to the caller's list for deletes, and exeFunc later moves the delete
                ' entries into retArData.
                If 0 < wAlData.Count Then
                    If pUpdFlg Then
                        wInfData.pExeFlg = clsPRINELIN010_FLG.PG_EXE_UPDATE
                    Else
                        wInfData.pExeFlg = clsPRINELIN010_FLG.PG_EXE_DELETE
                    End If
                    '画面表示用データを作成
                    For Each wSqlData In wAlData
                        wData = New clsPRINELIN010
                        wData.PATIENT_NO = wSqlData.PATIENT_NO
                        wData.MNGITEM_CD = wSqlData.MNGITEM_CD
                        wData.SERIAL_NO = wSqlData.SERIAL_NO
                        wInfData.pArMngItem.Add(wData.Copy)
                        wData.Dispose()
                        wData = Nothing

                    Next
                    'データが存在する場合：表示データをリターンし、処理内容を戻り値として返す

                    If pUpdFlg Then

                        'Mainに返すためにセット
                        retArData.Add(wInfData.Copy)
                    Else

                        ' With pUpdFlg False this requires a non-Nothing DelarData. exeFunc passes
                        ' wArr here.
                        DelarData.Add(wInfData.Copy)
                    End If

                    wRtMode = True

                Else
                    ' Row no longer present: the message names the attempted action. The entry is
                    ' flagged PG_EXE_SAIKENSAKU and carries the screen keys, not database values,
                    ' because nothing was read.
                    If pUpdFlg Then
                        showMsg("E0003", "他端末で管理物情報が削除された", "更新")
                    Else
                        showMsg("E0003", "他端末で管理物情報が削除された", "削除")
                    End If
                    'データが存在しない場合：管理物キー内容をリターンし、処理内容を戻り値として返す
                    wInfData.pExeFlg = clsPRINELIN010_FLG.PG_EXE_SAIKENSAKU

                    wData = New clsPRINELIN010
                    wData.PATIENT_NO = pValuePatientNo
                    wData.MNGITEM_CD = pValueMngInfo
                    wData.SERIAL_NO = pValueSerialNo
                    wInfData.pArMngItem.Add(wData.Copy)
                    If pUpdFlg Then
                        'Mainに返すためにセット
                        retArData.Add(wInfData.Copy)
                    Else
                        DelarData.Add(wInfData.Copy)
                    End If

                    wData.Dispose()
                    wData = Nothing
                    ' 排他エラーのときは、検索に戻る
                    EndProc(frmBase.Enum_FormReturn.BACK)

                    ' The caller sees False and stops, since EndProc has already requested the
                    ' return to the search screen.
                    wRtMode = False
                End If
                wSQL = Nothing
                db2 = Nothing
            End If
        Catch ex As Exception
            Throw
        Finally
            'オブジェクトの破棄
            'オブジェクトの破棄
            If Not wData Is Nothing Then
                wData.Dispose()
            End If
            If Not wInfData Is Nothing Then
                wInfData.Dispose()
            End If
            wData = Nothing
            wInfData = Nothing
            wAlData = Nothing
            wBunsatu = Nothing
            wSQL = Nothing
            wErrProcName = Nothing


            ' Sets the result from wRtMode after objects are released. On an exception the rethrow
            ' takes precedence.
            chkFind_UpdMngInfo = wRtMode
        End Try

    End Function

    ''' <summary>
    ''' 画面に表示されている情報を一時退避します
    ''' </summary>
    Private Sub setExeWork()
        ' Copies the current control values into datMainMngInfo, which setSqlParam reads for the
        ' UPDATE. exeFunc calls it before opening the database, so the statements see what is on
        ' screen.
        log(clsSysMst.logLevel.logDBG, "setExeWork", "画面情報をメモリに退避 START")

        Try
            With datMainMngInfo
                '初期表示画面での処理のため、管理物情報を画面情報に変更
                .DATE1 = Me.dte018PRINELIN010F060.DateValue
                .DATE2 = Me.dte027PRINELIN010F060.DateValue
                .FIRSTRECEIVING_DT = Me.dte032PRINELIN010F060.DateValue
                .LASTRECEIVING_DT = Me.dte040PRINELIN010F060.DateValue
                .MNGSTATUS_CD = Me.cmb034PRINELIN010F060.Text
                .KEEPLCT_CD = Me.cmb042PRINELIN010F060.Text
                .MNGITEMCMB1 = Me.cmb020PRINELIN010F060.Text
                .MNGITEMCMB2 = Me.cmb024PRINELIN010F060.Text
                .DOCTOR_CD = Me.cmb045PRINELIN010F060.Text
                .RECIPIENT_CD = Me.cmb049PRINELIN010F060.Text
                .MNGITEMTEXT1 = Me.txt029PRINELIN010F060.Text
                .MNGITEMTEXT2 = Me.txt037PRINELIN010F060.Text
                ' Checkboxes are stored as strings: checked gives "-1", unchecked gives "0". This
                ' is the same encoding chkData and setLendInfo compare against.
                .MNGITEMCHK1 = IIf(Me.chk022PRINELIN010F060.Checked = True, CStr(-1), CStr(0))
                .MNGITEMCHK2 = IIf(Me.chk030PRINELIN010F060.Checked = True, CStr(-1), CStr(0))
                .MNGITEMCHK3 = IIf(Me.chk038PRINELIN010F060.Checked = True, CStr(-1), CStr(0))
                .MNGITEMCHK4 = IIf(Me.chk047PRINELIN010F060.Checked = True, CStr(-1), CStr(0))
                .REMARKS = Me.txt052PRINELIN010F060.Text

                ' Taken from the same text box that exeFunc compares with Shown_Byoreki_no to
                ' decide on the group update.
                .BYOREKI_NO = Me.txt016PRINELIN010F060.Text
            End With

        Catch ex As Exception
            Throw
        End Try

    End Sub

#End Region

#Region "チェック処理"
    ''' <summary>削除の根拠と必須をチェックします。</summary>
    ''' <param name="pUpdFlg">更新処理の場合:True</param>
    ''' <returns>チェックが正常に終了した場合：true、エラー時：false</returns>
    Private Function chkData(ByVal pUpdFlg As Boolean) As Boolean

        ' ログ出力
        log(clsSysMst.logLevel.logDBG, "chkData", "画面チェック START")

        ' Holds the status master record for the status chosen in cmb034. It is only fetched on
        ' the update path.
        Dim wStausConct As datLTM_MNGITEMMNGSTATUS_Kbn
        wStausConct = Nothing

        ' The update path runs control validation and required-field checks, then shows the
        ' collected errors via nextErrForm and stops when getErrCount is above zero. Next come the
        ' status-transition rules and a confirmation. The delete path skips input checks and
        ' requires no open lending, no child volumes and a Yes to the confirmation.
        Try

            '画面初期値
            If pUpdFlg = True Then
                '画面全体のValidatingイベントを発生させる
                If Me.ValidateChildren(ValidationConstraints.Visible) = False Then
                    ' A failed Validating event stops here, before any required-field errors are
                    ' collected.
                    Return False
                End If

                '入力必須チェック
                '(管理物情報マスタ登録画面で各項目の入力必須／不可の設定がされていた場合のチェック)
                If datMngInfo IsNot Nothing _
                    AndAlso Not String.IsNullOrEmpty(datMngInfo.BYOREKITITLE) _
                    AndAlso Not String.IsNullOrEmpty(CStr(datMngInfo.BYOREKINONEED_FLG)) _
                    AndAlso datMngInfo.BYOREKINONEED_FLG = CStr(-1) Then
                    ' Required only when the master defines a title for this field and its need
                    ' flag is "-1". With no title, the field is not checked even if the flag is
                    ' set.
                    If txt016PRINELIN010F060.Text = "" Then
                        addErrList("E0001", txt016PRINELIN010F060.Name, lbl015PRINELIN010F060.Text, Nothing)
                    End If
                End If
                If datMngInfo IsNot Nothing _
                    AndAlso Not String.IsNullOrEmpty(datMngInfo.DATE1TITLE) Then

                    If Not String.IsNullOrEmpty(CStr(datMngInfo.DATE1NEED_FLG)) _
                       AndAlso datMngInfo.DATE1NEED_FLG = CStr(-1) Then
                        ' An unset date control reports DateTime.MinValue, which is treated as
                        ' empty.
                        If dte018PRINELIN010F060.DateValue.Equals(DateTime.MinValue) Then
                            addErrList("E0001", dte018PRINELIN010F060.Name, lbl017PRINELIN010F060.Text, Nothing)
                        End If
                    End If
                End If
                If datMngInfo IsNot Nothing _
                    AndAlso Not String.IsNullOrEmpty(datMngInfo.DATE2TITLE) Then

                    If Not String.IsNullOrEmpty(CStr(datMngInfo.DATE2NEED_FLG)) _
                       AndAlso datMngInfo.DATE2NEED_FLG = CStr(-1) Then
                        If dte027PRINELIN010F060.DateValue.Equals(DateTime.MinValue) Then
                            addErrList("E0001", dte027PRINELIN010F060.Name, lbl026PRINELIN010F060.Text, Nothing)
                        End If
                    End If
                End If
                ' The status combo is always required, regardless of the master's settings.
                If String.IsNullOrEmpty(cmb034PRINELIN010F060.Text) Then
                    addErrList("E0001", cmb034PRINELIN010F060.Name, lbl033PRINELIN010F060.Text, Nothing)
                End If
                '初回受領日の必須チェック
                If ChkRequiredReceivingDt(datMngInfo.MNGITEM_CD, cmb034PRINELIN010F060.Text) Then
                    If dte032PRINELIN010F060.DateValue.Equals(DateTime.MinValue) Then
                        ' ChkRequiredReceivingDt decides, from item code and chosen status,
                        ' whether the first receiving date must be filled.
                        addErrList("E0001", dte032PRINELIN010F060.Name, lbl031PRINELIN010F060.Text, Nothing)
                    End If
                End If
                '初回受領日、最終受領日の大小チェック
                If CmpReceivingDt(dte032PRINELIN010F060.Text, dte040PRINELIN010F060.Text) = 1 Then
                    ' CmpReceivingDt returning 1 means the first receiving date is later than the
                    ' last receiving date. Only that result is treated as an error.
                    addErrList("E0003", dte032PRINELIN010F060.Name, lbl031PRINELIN010F060.Text, "初回受領日が最終受領日を超えた", "設定", Nothing)
                End If

            End If

            'エラー判定
            If Me.getErrCount > 0 Then
                '問題が発生している(エラーがある)場合は、
                'ダイアログ表示して、エラー個所へ遷移する
                nextErrForm()
                '中断
                Return False
            End If

            ' On update, the new status is looked up, and a FIXED_CD1 of "2" is the lent status
            ' according to the code's own comments. Leaving that status is refused while
            ' getLend_BackDtNull returns a lending record. Entering it from any other status is
            ' refused outright.
            If pUpdFlg = True Then
                '変更の場合、入力された管理状況も登録する
                'DB検索
                wStausConct = cliLTM_MNGITEMMNGSTATUS.getMngStatusOneRec(pValueMngInfo, cmb034PRINELIN010F060.Text)

                '貸出中の管理状況から変更する場合
                If Shown_Status_Data.FIXED_CD1 = CStr(2) AndAlso wStausConct.FIXED_CD1 <> CStr(2) Then
                    '排他チェック
                    ' 貸出レコードの存在チェック
                    If Not cliLTI_LENDINFO.getLend_BackDtNull(pValuePatientNo, pValueMngInfo, pValueSerialNo) Is Nothing Then
                        '貸し出しあり
                        showMsg("E0003", "貸出中の", "管理状況の変更は", Nothing)
                        ' An open lending record blocks moving this item out of lent status.
                        Return False
                    End If
                End If

                ' Entering lent status is refused here; the message points to the lending process.
                If Shown_Status_Data.FIXED_CD1 <> CStr(2) AndAlso wStausConct.FIXED_CD1 = CStr(2) Then
                    '貸出中以外から貸出中へ変更はエラー
                    showMsg("E0011", "貸出中への変更は、貸出処理で", Nothing)
                    Return False
                End If
                '問題が発生していない場合は、確認メッセージを表示
                If confMsg("Q0005", "更新", Nothing) <> MsgBoxResult.Yes Then
                    '処理中断
                    Return False
                End If
            Else
                '削除の場合、貸出中のものが無いことが条件
                '貸出レコードの存在チェック

                If Not cliLTI_LENDINFO.getLend_BackDtNull(pValuePatientNo, pValueMngInfo, pValueSerialNo) Is Nothing Then
                    '貸し出しあり
                    showMsg("E0003", "貸出中のものがある", "削除", Nothing)
                    ' An open lending record blocks deletion, checked before the child-volume
                    ' test.
                    Return False
                End If

                '分冊ができている場合（子の管理物が存在する場合）は削除エラー
                If cliLTI_MNGITEMINFO.chkMngItem_Children(pValuePatientNo, pValueMngInfo, pValueSerialNo) = True Then
                    ' chkMngItem_Children returning True means split volumes exist under this
                    ' item, so the source item cannot be deleted.
                    showMsg("E0003", "この管理物が分冊元である", "削除", Nothing)
                    Return False
                End If

                '問題が発生していない場合は、確認メッセージを表示
                If confMsg("Q0005", "削除", Nothing) <> MsgBoxResult.Yes Then
                    '処理中断
                    Return False
                End If
            End If
            ' Reached only after every check passed and the user answered Yes.
            Return True

        Catch ex As Exception
            Throw
        Finally
            'リソース解放
            wStausConct = Nothing

        End Try

    End Function

    ''' <summary>コンボボックスに中身が無い場合は、空白を入れる。</summary>
    ''' <param name="Combo">初期値に設定するコンボボックス</param>
    ''' <param name="pValue">初期値に設定する値</param>
    Private Sub setComboValue(ByRef Combo As XCM.BT_MultiComboBox, ByVal pValue As String)

        ' A Nothing value becomes an empty string. The same value is then set as SelectedValue,
        ' FirstValue and Text, so all three agree after the call.
        log(clsSysMst.logLevel.logDBG, "setComboValue", "コンボボックスセット START")

        Try
            If pValue Is Nothing Then
                pValue = ""
            End If

            Combo.SelectedValue = pValue
            Combo.FirstValue = pValue
            Combo.Text = pValue
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 貸出情報を表示します
    ''' </summary>
    Private Sub setLendInfo()
        ' Fills the read-only lending labels from datLTI_LENDINFO. When it is Nothing, the labels
        ' keep whatever they already showed.
        log(clsSysMst.logLevel.logDBG, "setLendInfo", "貸出情報を表示 START")
        Try
            '取得できていれば
            If Not datLTI_LENDINFO Is Nothing Then
                Dim wValue As datLTI_LENDINFO_OneRec_Join
                wValue = datLTI_LENDINFO

                ' 削除専用パネルの貸出関連情報
                lbl056PRINELIN010F060.Text = wValue.SLIP_CD
                lbl058PRINELIN010F060.Text = wValue.LENDCLERK_CD
                lbl059PRINELIN010F060.Text = wValue.LENDCLERK_NM
                lbl061PRINELIN010F060.Text = wValue.LENDAIM_CD
                lbl062PRINELIN010F060.Text = wValue.LENDAIM_NM

                ' A DateTime.MinValue issue date shows as blank; any other date shows as
                ' yyyy/MM/dd.
                If wValue.ISSUE_DT.Equals(DateTime.MinValue) Then
                    lbl064PRINELIN010F060.Text = ""
                Else
                    lbl064PRINELIN010F060.Text = wValue.ISSUE_DT.ToString("yyyy/MM/dd")
                End If

                lbl066PRINELIN010F060.Text = wValue.BORROWER_CD
                lbl067PRINELIN010F060.Text = wValue.BORROWER_NM
                lbl069PRINELIN010F060.Text = wValue.LCT_CD
                lbl070PRINELIN010F060.Text = wValue.LCT_NM

                If wValue.EXPECTBACK_DT.Equals(DateTime.MinValue) Then
                    lbl072PRINELIN010F060.Text = ""
                Else
                    lbl072PRINELIN010F060.Text = wValue.EXPECTBACK_DT.ToString("yyyy/MM/dd")
                End If

                lbl074PRINELIN010F060.Text = wValue.TAKER_CD
                lbl075PRINELIN010F060.Text = wValue.TAKER_NM

                lbl077PRINELIN010F060.Text = wValue.LENDCMB1
                lbl078PRINELIN010F060.Text = wValue.CMBCNT_NM1
                lbl080PRINELIN010F060.Text = wValue.LENDTEXT1
                ' The flag "-1" checks the box and any other value clears it, mirroring the
                ' encoding used by setExeWork.
                chk081PRINELIN010F060.Checked = IIf(wValue.LENDCHK1 = CStr(-1), True, False)
                lbl083PRINELIN010F060.Text = wValue.LENDCMB2
                lbl084PRINELIN010F060.Text = wValue.CMBCNT_NM2
                lbl086PRINELIN010F060.Text = wValue.LENDTEXT2
                chk087PRINELIN010F060.Checked = IIf(wValue.LENDCHK2 = CStr(-1), True, False)
                lbl089PRINELIN010F060.Text = wValue.REMARKS
            End If

        Catch ex As Exception
            Throw
        End Try

    End Sub
#End Region

End Class

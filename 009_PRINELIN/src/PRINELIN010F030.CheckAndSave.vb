' Validates the book-split (分冊) screen and carries out the split, which copies a source
' management-item record (分冊元) into a new destination record (分冊先) in LTI_MNGITEMINFO. chkData
' checks the screen entries, the dates and the status changes. exeFunc locks and re-reads the
' source row through chkFind_UpdMngInfo and refuses the split while chkLend_BackDtNull finds an
' unreturned loan. It then inserts the destination row and, when setExeWork allows it, updates the
' source row in one transaction. All methods share form state set elsewhere: the key fields
' pValuePatientNo, pValueMngcd and pValueSerialno, the loaded records cliLTI_MNGINFO,
' datMainMngInfo and datBunMngInfo, Shown_Status_Data, and the outgoing retArData list.
Imports XSP

Partial Public Class PRINELIN010F030
    Inherits PRINELIN000F010

    '**************************************************************************************
    ' 機能　　　　:　LTM_MNGITEMMNGSTATUSのクラス
    ' 　　　　　　:　管理物の管理状況マスタの中に、最大1000以上を表す「未設定」があるので、管理状況変更チェックに使用しない
    ' 　　　　　　:　(マスタの中に他に変更先として選択する情報が絶対入っているため)
    ' 　　　　　　:　現在の管理状況配列検索時に使用する
    '**************************************************************************************

    '**************************************************************************************
    ' 機能　　　　:　LTI_MNGINFOのクラス
    ' 　　　　　　:　管理物→分冊管理物情報を取得する時に使う
    ' 　　　　　　:　貸出情報との紐づけで必要なので、Keyは中身選択前なのにcurserMngItem情報を持っている
    '**************************************************************************************

    '**************************************************************************************
    ' 機能　　　　:　LTI_LENDINFOのクラス
    ' 　　　　　　:　分冊元の貸出状態が変更されているかのチェックに使用する
    '**************************************************************************************

    ' **********************************************************
    '   クラス変数宣言(配列)
    ' **********************************************************

    '**************************************************************************************
    ' 機能　　　　:　分冊元の現在選択している管理状況の情報
    ' 　　　　　　:　排他確認の管理状況チェックに使用し、変更チェックの管理状況初期表示に使用する
    '**************************************************************************************

    '共通項目

    ' **********************************************************
    '   その他クラス変数宣言
    ' **********************************************************


#Region " 画面チェック部 "
    ' **********************************************************
    ' 機能        : 画面チェック
    ' 返り        : True  = 正常入力  / False = エラー有り
    ' 機能説明    : 画面内データのエラーチェックを行う
    ' **********************************************************
    Private Function chkData() As Boolean

        ' Checks run in two phases. Automatic, required and date-order checks only collect errors
        ' through addErrList, so every such error is gathered before step 4 reports them together.
        ' The later checks (same dates, loan status, confirmation) each show one message and
        ' return False at the first failure.
        log(XCM.clsSysMst.logLevel.logDBG, "chkData", "画面チェック START")

        ' Each is set when its date item (1 or 2) has a title, whether or not the item is
        ' required.
        Dim pValueCheckDate1 As Boolean = False '日付項目① 初期値
        Dim pValueCheckDate2 As Boolean = False '日付項目② 初期値

        ' Status master record for the text selected in a status combo box, looked up first for
        ' the source combo and then reused for the destination combo.
        Dim cliLTM_MNGITEMMNGSTATUS_Kbn As datLTM_MNGITEMMNGSTATUS_Kbn = Nothing

        Try
            '1.自動チェック
            If Not Me.ValidateChildren Then
                'エラー時は以降の処理を行わず終了
                Return False
            End If

            '2.必須チェック
            If Not cliLTI_MNGINFO Is Nothing _
            AndAlso Not String.IsNullOrEmpty(cliLTI_MNGINFO.DATE1TITLE) Then

                ' A need flag of "-1" makes the item required; an empty flag is skipped before the
                ' numeric comparison, so the item then only counts as titled.
                If Not String.IsNullOrEmpty(cliLTI_MNGINFO.DATE1NEED_FLG) _
                AndAlso cliLTI_MNGINFO.DATE1NEED_FLG = CType("-1", Double) Then

                    '日付項目①必須チェック　分冊元
                    If dte011PRINELIN010F030.DateValue.Equals(Nothing) Then
                        'エラーメッセージ出力
                        'NEEDは見出しの文字列として値が含まれている場合のみとする
                        addErrList("E0001", dte011PRINELIN010F030.Name, "（分冊元）" & lbl010PRINELIN010F030.Text, Nothing)
                    End If
                End If

                ' Setting this flag is what later enables the step-5 comparison of date 1 between
                ' source and destination.
                pValueCheckDate1 = True

            End If
            If Not cliLTI_MNGINFO Is Nothing _
            AndAlso Not String.IsNullOrEmpty(cliLTI_MNGINFO.DATE2TITLE) Then

                If Not String.IsNullOrEmpty(cliLTI_MNGINFO.DATE2NEED_FLG) _
                AndAlso cliLTI_MNGINFO.DATE2NEED_FLG = CType("-1", Double) Then

                    '日付項目②必須チェック　分冊元
                    If dte020PRINELIN010F030.DateValue.Equals(Nothing) Then
                        'エラーメッセージ出力
                        addErrList("E0001", dte020PRINELIN010F030.Name, "（分冊元）" & lbl019PRINELIN010F030.Text, Nothing)
                    End If
                End If

                pValueCheckDate2 = True

            End If

            '管理状況①必須チェック　分冊元
            If String.IsNullOrEmpty(cmb027PRINELIN010F030.Text) Then

                ' An empty status text is reported here, but the checks that follow still run with
                ' that empty text.
                addErrList("E0001", cmb027PRINELIN010F030.Name, "（分冊元）" & lbl026PRINELIN010F030.Text, Nothing)

            End If
            ' When ChkRequiredReceivingDt returns True for the item code and the selected status
            ' text, an empty first receiving date is added as an E0001 error.
            If ChkRequiredReceivingDt(cliLTI_MNGINFO.MNGITEM_CD, cmb027PRINELIN010F030.Text) Then  '初回受領日必須チェック
                If dte025PRINELIN010F030.DateValue.Equals(Nothing) Then
                    'エラーメッセージ出力
                    addErrList("E0001", dte025PRINELIN010F030.Name, "（分冊元）" & lbl024PRINELIN010F030.Text, Nothing)
                End If
            End If
            '3.項目比較チェック'1
            '初回受領日と最終受領日の比較　分冊元
            If CmpReceivingDt(dte025PRINELIN010F030.Text, dte033PRINELIN010F030.Text) = 1 Then
                ' A result of 1 from CmpReceivingDt is treated as the first receiving date being
                ' later than the last one. The error is attached to the first-date control, so
                ' error navigation lands there.
                addErrList("E0003", dte025PRINELIN010F030.Name, "（分冊元）" & lbl024PRINELIN010F030.Text, New String() {"初回受領日が最終受領日を超えた", "設定", Nothing})
            End If

            ' The destination date checks use the same title and need flags from cliLTI_MNGINFO as
            ' the source, but they do not set pValueCheckDate1 or pValueCheckDate2 again.
            If Not cliLTI_MNGINFO Is Nothing _
            AndAlso Not String.IsNullOrEmpty(cliLTI_MNGINFO.DATE1TITLE) Then

                If Not String.IsNullOrEmpty(cliLTI_MNGINFO.DATE1NEED_FLG) _
                AndAlso cliLTI_MNGINFO.DATE1NEED_FLG = CType("-1", Double) Then
                    '日付項目①必須チェック　分冊先
                    If dte050PRINELIN010F030.DateValue.Equals(Nothing) Then
                        'エラーメッセージ出力
                        addErrList("E0001", dte050PRINELIN010F030.Name, "（分冊先）" & lbl049PRINELIN010F030.Text, Nothing)
                    End If
                End If

            End If
            If Not cliLTI_MNGINFO Is Nothing _
            AndAlso Not String.IsNullOrEmpty(cliLTI_MNGINFO.DATE2TITLE) Then

                If Not String.IsNullOrEmpty(cliLTI_MNGINFO.DATE2NEED_FLG) _
                AndAlso cliLTI_MNGINFO.DATE2NEED_FLG = CType("-1", Double) Then
                    '日付項目②必須チェック　分冊先
                    If dte059PRINELIN010F030.DateValue.Equals(Nothing) Then
                        'エラーメッセージ出力
                        addErrList("E0001", dte059PRINELIN010F030.Name, "（分冊先）" & lbl058PRINELIN010F030.Text, Nothing)
                    End If
                End If

            End If
            '管理状況①必須チェック　分冊先
            If String.IsNullOrEmpty(cmb066PRINELIN010F030.Text) Then
                'エラーメッセージ出力
                addErrList("E0001", cmb066PRINELIN010F030.Name, "（分冊先）" & lbl065PRINELIN010F030.Text, Nothing)
            End If
            If ChkRequiredReceivingDt(cliLTI_MNGINFO.MNGITEM_CD, cmb066PRINELIN010F030.Text) Then  '初回受領日必須チェック
                If dte064PRINELIN010F030.DateValue.Equals(Nothing) Then
                    'エラーメッセージ出力
                    addErrList("E0001", dte064PRINELIN010F030.Name, "（分冊先）" & lbl063PRINELIN010F030.Text, Nothing)
                End If
            End If

            '3.項目比較チェック'2
            '初回受領日と最終受領日の比較　分冊先
            If CmpReceivingDt(dte064PRINELIN010F030.Text, dte072PRINELIN010F030.Text) = 1 Then
                ' Same ordering rule as for the source, here applied to the destination's first
                ' and last receiving dates.
                addErrList("E0003", dte064PRINELIN010F030.Name, "（分冊先）" & lbl063PRINELIN010F030.Text, New String() {"初回受領日が最終受領日を超えた", "設定", Nothing})
            End If

            '4.エラーがある場合、エラー遷移
            If getErrCount() > 0 Then
                ' Errors are reported only here, after both source and destination have been
                ' checked. The comparisons and database lookups below run only on input that has
                ' no collected errors.
                nextErrForm()
                Return False
            End If

            ' Always True. The comparisons below therefore reduce to testing pValueCheckDate1
            ' and pValueCheckDate2.
            Dim pValueEachFlg As Boolean '各flg
            pValueEachFlg = True

            '5.項目比較チェック
            '分冊元と分冊先の日付項目を比較する
            If pValueEachFlg = (pValueCheckDate1 = True AndAlso pValueCheckDate2 = True) Then
                ' Each DateValue of the source is compared with the value of the matching
                ' destination control.
                If dte011PRINELIN010F030.DateValue.Equals(dte050PRINELIN010F030.DateValue) AndAlso dte020PRINELIN010F030.DateValue.Equals(dte059PRINELIN010F030.DateValue) Then
                    'エラーメッセージ出力
                    Call showMsg("E0002", New String() {"分冊元と分冊先で" & lbl010PRINELIN010F030.Text & "と" & lbl019PRINELIN010F030.Text & "が同一となる", Nothing})
                    Return False
                End If

            ElseIf pValueEachFlg = pValueCheckDate1 Then
                If dte011PRINELIN010F030.DateValue.Equals(dte050PRINELIN010F030.DateValue) Then
                    'エラーメッセージ出力
                    Call showMsg("E0002", New String() {"分冊元と分冊先で" & lbl010PRINELIN010F030.Text & "が同一となる", Nothing})
                    Return False
                End If

            ElseIf pValueEachFlg = pValueCheckDate2 Then
                If dte020PRINELIN010F030.DateValue.Equals(dte059PRINELIN010F030.DateValue) Then
                    'エラーメッセージ出力
                    Call showMsg("E0002", New String() {"分冊元と分冊先で" & lbl019PRINELIN010F030.Text & "が同一となる", Nothing})
                    Return False
                End If

            Else
            End If

            '6.関連チェック
            '管理状況①関連チェック　分冊元(貸出中チェック)
            'キーを使って管理状況を取得、（Keyはすでに取得済み）

            '表示時と貸出情報が変わっている場合
            cliLTM_MNGITEMMNGSTATUS_Kbn = cliLTM_MNGITEMMNGSTATUS.getMngStatusOneRec(pValueMngcd, cmb027PRINELIN010F030.Text)

            ' Leaving the on-loan status is allowed only when no open loan remains. If both the
            ' shown and the selected status are on loan, or neither is, this check and the next
            ' one both pass.
            If Shown_Status_Data.FIXED_CD1 = CStr(2) _
            AndAlso Not cliLTM_MNGITEMMNGSTATUS_Kbn.FIXED_CD1 = CStr(2) Then
                '表示されていた状況が貸出中で、選択された管理状況が貸出中でない場合はチェックする
                '分冊元貸出中の場合、管理状況変更不可
                If Not cliLTI_LENDINFO.getLend_BackDtNull(pValuePatientNo, pValueMngcd, CInt(pValueSerialno)) Is Nothing Then
                    Call showMsg("E0003", New String() {"貸出中のため", "管理状況の変更は", Nothing})
                    Return False
                End If
            End If

            '貸出中への変更はエラーにする
            If Not Shown_Status_Data.FIXED_CD1 = CStr(2) _
            AndAlso cliLTM_MNGITEMMNGSTATUS_Kbn.FIXED_CD1 = CStr(2) Then
                'エラーメッセージ出力
                Call showMsg("E0011", New String() {"貸出中への変更は、貸出処理で", Nothing})
                Return False
            End If

            '管理状況②関連チェック　分冊先(貸出中チェック)
            'キーを使って管理状況を取得、（Keyはすでに取得済み）
            cliLTM_MNGITEMMNGSTATUS_Kbn = cliLTM_MNGITEMMNGSTATUS.getMngStatusOneRec(pValueMngcd, cmb066PRINELIN010F030.Text)

            ' The destination may never start with an on-loan status, whatever the source showed.
            If cliLTM_MNGITEMMNGSTATUS_Kbn.FIXED_CD1 = CStr(2) Then
                Call showMsg("E0002", New String() {"分冊先の管理状況には貸出中の", Nothing})
                Return False
            End If

            '登録確認メッセージ『Q0005』を出力する
            If confMsg("Q0005", New String() {"登録", Nothing}) <> MsgBoxResult.Yes Then
                Return False
            End If

            Return True

        Catch ex As Exception
            ' Exceptions propagate unchanged. The Finally block runs on every exit, including each
            ' early Return above.
            Throw
        Finally
            pValueCheckDate1 = Nothing
            pValueCheckDate2 = Nothing

            cliLTM_MNGITEMMNGSTATUS_Kbn = Nothing

        End Try

    End Function
#End Region

#Region " 分冊元分冊先情報取得処理部 "
    ' **********************************************************
    ' 機能        : 分冊元情報取得
    ' 引数        : No  def
    '　戻り値    : 画面へ表示するデータ
    ' 機能説明    : キーを元に分冊元情報を取得する
    ' **********************************************************
    Private Function getMngItem() As datPRINELIN010F030_MngInfo

        ' Reads the single source row for the current key, with names joined in from the item,
        ' division, status and location masters. Because the joins are LEFT JOINs, a missing
        ' master row only leaves its name empty and does not drop the source row.
        log(XCM.clsSysMst.logLevel.logDBG, "getMngItem", "管理物情報取得 START")

        Dim retData As datPRINELIN010F030_MngInfo = Nothing
        Dim arMainData As ArrayList = Nothing

        Try
            arMainData = New ArrayList

            'ＤＢ接続、管理物情報取得
            Using db As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)

                db.setSQL(" SELECT " & _
                          "A.PATIENT_NO ," & _
                          "A.MNGITEM_CD ," & _
                          "A.SERIAL_NO, " & _
                          "A.BYOREKI_NO ," & _
                          "A.DIV1_CD ," & _
                          "A.DIV2_CD ," & _
                          "A.FIRSTRECEIVING_DT ," & _
                          "A.LASTRECEIVING_DT ," & _
                          "A.RECIPIENT_CD ," & _
                          "A.KEEPLCT_CD ," & _
                          "A.MNGSTATUS_CD ," & _
                          "A.REMARKS ," & _
                          "A.DATE1 ," & _
                          "A.DATE2 ," & _
                          "A.DOCTOR_CD ," & _
                          "A.MNGITEMCMB1 ," & _
                          "A.MNGITEMCMB2 ," & _
                          "A.MNGITEMTEXT1 ," & _
                          "A.MNGITEMTEXT2 ," & _
                          "A.MNGITEMCHK1 ," & _
                          "A.MNGITEMCHK2 ," & _
                          "A.MNGITEMCHK3 ," & _
                          "A.MNGITEMCHK4 ," & _
                          "A.VOLUMEKEY ," & _
                          "A.LASTUPDUSER_CD ," & _
                          "A.LASTUPD_DT ," & _
                          "B.MNGITEM_NM ," & _
                          "C.DIV1_NM ," & _
                          "D.DIV2_NM ," & _
                          "E.MNGSTATUS_NM ," & _
                          "F.KEEPLCT_NM " & _
                          "FROM LTI_MNGITEMINFO A " & _
                          "LEFT JOIN LTM_MNGITEM B " & _
                          "ON A.MNGITEM_CD = B.MNGITEM_CD " & _
                          "LEFT JOIN LTM_DIV1 C " & _
                          "ON A.MNGITEM_CD = C.MNGITEM_CD AND A.DIV1_CD = C.DIV1_CD " & _
                          "LEFT JOIN LTM_DIV2 D " & _
                          "ON A.MNGITEM_CD = D.MNGITEM_CD AND A.DIV2_CD = D.DIV2_CD " & _
                          "LEFT JOIN LTM_MNGITEMMNGSTATUS E " & _
                          "ON A.MNGITEM_CD = E.MNGITEM_CD AND A.MNGSTATUS_CD = E.MNGSTATUS_CD " & _
                          "LEFT JOIN LTM_MNGITEMKEEPLCT F " & _
                          "ON A.MNGITEM_CD = F.MNGITEM_CD AND A.KEEPLCT_CD = F.KEEPLCT_CD " & _
                          "WHERE " & _
                          " A.PATIENT_NO =  @PATIENT_NO" & _
                          " AND A.MNGITEM_CD = @MNGITEM_CD" & _
                          " AND A.SERIAL_NO =@SERIAL_NO", False)
                ' Binds the key parameters chosen by the sqlSelMngInfo index, passing the source
                ' serial number converted to Integer.
                setSqlParam(db, Enum_SqlParamIndex.sqlSelMngInfo, CType(pValueSerialno, Integer), Nothing)
                'SQL 発行
                db.execQuery(GetType(datPRINELIN010F030_MngInfo), arMainData, True)

                If arMainData IsNot Nothing AndAlso arMainData.Count > 0 Then

                    ' Only the first row is used. When no row matches, retData stays Nothing and
                    ' the method returns Nothing.
                    retData = CType(arMainData(0), datPRINELIN010F030_MngInfo).Copy

                End If

            End Using

            Return retData

        Catch ex As Exception
            Throw
        Finally
            arMainData = Nothing
        End Try

    End Function

    ' **********************************************************
    ' 機能        : 分冊元情報の貸出中がいないかチェックする
    ' 引数        : No  def
    '　戻り値    : True = 貸出中の情報がある / False = 貸出中の情報がない
    ' 機能説明    : キーを元に貸出中の情報を取得する
    ' **********************************************************
    Private Function chkLend_BackDtNull() As Boolean

        ' Returns True when at least one LTI_LENDINFO row for the source key has BACK_DT NULL,
        ' meaning the item is lent and not yet returned.
        log(XCM.clsSysMst.logLevel.logDBG, "chkLend_BackDtNull", "貸出中の情報があるかどうか START")

        Dim Data As ArrayList = Nothing

        Try
            Data = New ArrayList

            'ＤＢ接続、貸出情報取得
            Using db As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)

                db.setSQL(" SELECT " & _
                          "PATIENT_NO , " & _
                          "MNGITEM_CD , " & _
                          "SERIAL_NO, " & _
                          "LENDSERIAL_NO " & _
                          "FROM LTI_LENDINFO " & _
                          "WHERE PATIENT_NO=@PATIENT_NO " & _
                          "AND MNGITEM_CD=@MNGITEM_CD " & _
                          "AND SERIAL_NO=@SERIAL_NO " & _
                          "AND BACK_DT IS NULL", False)
                ' The parameter index sqlSel_LendInfo_BackDt_Find selects the key set for this
                ' query; the serial number is passed as an Integer.
                setSqlParam(db, Enum_SqlParamIndex.sqlSel_LendInfo_BackDt_Find, CType(pValueSerialno, Integer), Nothing)
                'SQL 発行
                db.execQuery(GetType(datPRINELIN010F030_LendInfo_BackDt_Find), Data, True)

                ' Returning from inside Using still disposes the connection before the value
                ' reaches the caller.
                If Data.Count > 0 Then
                    Return True
                Else
                    Return False
                End If

            End Using

        Catch ex As Exception
            Throw
        Finally
            Data = Nothing
        End Try

    End Function

#End Region

#Region " 実行処理部 "
    ' **********************************************************
    ' 機能        : 実行処理
    ' 返り        : True  = 正常終了  / False = エラー有り
    ' 機能説明    : 分冊処理を行う
    ' 備考        : 入力が正常の場合、実行の処理をする
    ' **********************************************************
    Private Function exeFunc() As Boolean

        ' Steps in order: get the serial number for the new row, lock and re-read the source,
        ' refuse while the source is on loan, run setExeWork, then insert and optionally update in
        ' one transaction. Only after the commit are the affected keys added to retArData.
        log(XCM.clsSysMst.logLevel.logDBG, "exeFunc", "実行処理 START")

        ' Assigning Nothing to an Integer gives 0.
        Dim pValueMaxSerialNo As Integer = Nothing '登録用最大SerialNo
        Dim cliPRINELIN010 As clsPRINELIN010 = Nothing
        Dim cliPRINELIN010_FLG As clsPRINELIN010_FLG = Nothing
        Dim pValueChk As Boolean = False
        Dim setExeWorkData As Boolean = False

        Try

            cliPRINELIN010_FLG = New clsPRINELIN010_FLG

            'キーを元に最大のシリアルナンバーを取得する
            pValueMaxSerialNo = getMaxMngInfo()

            ' A result of -1 from getMaxMngInfo stops the split before any lock or write.
            If pValueMaxSerialNo = -1 Then
                Return False
            End If

            ' A False result means the source row is gone. chkFind_UpdMngInfo has already shown
            ' the message and closed the form, so this path returns without another message.
            If chkFind_UpdMngInfo() Then
                ' The open-loan test runs before any write, so a source with an unreturned loan is
                ' never split.
                If chkLend_BackDtNull() = True Then
                    '貸出中がある
                    Call showMsg("E0003", New String() {"貸出中のものがある", "分冊", "返却処理を行った後、分冊処理を行ってください。"})
                    Return False
                End If
                '処理開始
                pValueChk = True

            Else
                Return False

            End If

            If pValueChk = True Then

                ' 分冊実行
                setExeWorkData = setExeWork()


                ' setExeWork has already run by this point, and its result decides whether the
                ' source row is updated. The insert and the update share one connection and one
                ' transaction, so either both are committed or neither is.
                Using db As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)

                    Try
                        db.ctlTran(XCM.clsDB.Enum_TranCtl.tranStart, False)

                        db.setSQL(" INSERT INTO LTI_MNGITEMINFO (" & _
                                  "PATIENT_NO," & _
                                  "MNGITEM_CD," & _
                                  "SERIAL_NO," & _
                                  "BYOREKI_NO ," & _
                                  "DIV1_CD," & _
                                  "DIV2_CD ," & _
                                  "FIRSTRECEIVING_DT," & _
                                  "LASTRECEIVING_DT," & _
                                  "RECIPIENT_CD ," & _
                                  "KEEPLCT_CD," & _
                                  "MNGSTATUS_CD ," & _
                                  "REMARKS ," & _
                                  "DATE1," & _
                                  "DATE2 ," & _
                                  "DOCTOR_CD ," & _
                                  "MNGITEMCMB1," & _
                                  "MNGITEMCMB2 ," & _
                                  "MNGITEMTEXT1," & _
                                  "MNGITEMTEXT2 ," & _
                                  "MNGITEMCHK1," & _
                                  "MNGITEMCHK2," & _
                                  "MNGITEMCHK3," & _
                                  "MNGITEMCHK4 ," & _
                                  "VOLUMEKEY," & _
                                  "LASTUPDUSER_CD," & _
                                  "LASTUPD_DT" & _
                                  ") VALUES (" & _
                                  "@PATIENT_NO ," & _
                                  "@MNGITEM_CD ," & _
                                  "@SERIAL_NO ," & _
                                  "@BYOREKI_NO ," & _
                                  "@DIV1_CD ," & _
                                  "@DIV2_CD ," & _
                                  "@FIRSTRECEIVING_DT ," & _
                                  "@LASTRECEIVING_DT ," & _
                                  "@RECIPIENT_CD ," & _
                                  "@KEEPLCT_CD ," & _
                                  "@MNGSTATUS_CD ," & _
                                  "@REMARKS ," & _
                                  "@DATE1 ," & _
                                  "@DATE2 ," & _
                                  "@DOCTOR_CD ," & _
                                  "@MNGITEMCMB1 ," & _
                                  "@MNGITEMCMB2 ," & _
                                  "@MNGITEMTEXT1 ," & _
                                  "@MNGITEMTEXT2 ," & _
                                  "@MNGITEMCHK1 ," & _
                                  "@MNGITEMCHK2 ," & _
                                  "@MNGITEMCHK3 ," & _
                                  "@MNGITEMCHK4 ," & _
                                  "@VOLUMEKEY ," & _
                                  "@LASTUPDUSER_CD ," & _
                                  "@LASTUPD_DT)", False)

                        ' The destination row is written under the serial number from
                        ' getMaxMngInfo; for example a result of 3 inserts the new row with
                        ' SERIAL_NO 3. Every other column comes from datBunMngInfo.
                        setSqlParam(db, Enum_SqlParamIndex.sqlInsMngInfo, pValueMaxSerialNo, datBunMngInfo)
                        'SQL 発行
                        db.execNonQuery(False)

                        If setExeWorkData = True Then

                            ' Updates the source row under its own serial number. PATIENT_NO,
                            ' MNGITEM_CD, SERIAL_NO, BYOREKI_NO, DIV1_CD and DIV2_CD are not in
                            ' the SET list, so they keep their stored values.
                            db.setSQL(" UPDATE LTI_MNGITEMINFO " & _
                                      " SET FIRSTRECEIVING_DT = @FIRSTRECEIVING_DT ," & _
                                      "LASTRECEIVING_DT = @LASTRECEIVING_DT ," & _
                                      "RECIPIENT_CD = @RECIPIENT_CD ," & _
                                      "KEEPLCT_CD = @KEEPLCT_CD ," & _
                                      "MNGSTATUS_CD = @MNGSTATUS_CD ," & _
                                      "REMARKS = @REMARKS ," & _
                                      "DATE1 = @DATE1 ," & _
                                      "DATE2 = @DATE2 ," & _
                                      "DOCTOR_CD = @DOCTOR_CD ," & _
                                      "MNGITEMCMB1 = @MNGITEMCMB1 ," & _
                                      "MNGITEMCMB2 = @MNGITEMCMB2 ," & _
                                      "MNGITEMTEXT1 = @MNGITEMTEXT1 ," & _
                                      "MNGITEMTEXT2 = @MNGITEMTEXT2 ," & _
                                      "MNGITEMCHK1 = @MNGITEMCHK1 ," & _
                                      "MNGITEMCHK2 = @MNGITEMCHK2 ," & _
                                      "MNGITEMCHK3 = @MNGITEMCHK3 ," & _
                                      "MNGITEMCHK4 = @MNGITEMCHK4 ," & _
                                      "VOLUMEKEY = @VOLUMEKEY ," & _
                                      "LASTUPDUSER_CD = @LASTUPDUSER_CD ," & _
                                      "LASTUPD_DT = @LASTUPD_DT" & _
                                      " WHERE PATIENT_NO =@PATIENT_NO" & _
                                      " AND MNGITEM_CD =@MNGITEM_CD" & _
                                      " AND SERIAL_NO =@SERIAL_NO", False)

                            setSqlParam(db, Enum_SqlParamIndex.sqlUpdMngInfo, datMainMngInfo.SERIAL_NO, datMainMngInfo)
                            'SQL 発行
                            db.execNonQuery(False)

                        End If

                        ' The commit comes only after both statements succeed.
                        db.ctlTran(XCM.clsDB.Enum_TranCtl.tranCom, False)

                    Catch ex As SqlClient.SqlException
                        'ロールバック 

                        If db.statTran = True Then

                            ' statTran is checked so that a rollback is attempted only while a
                            ' transaction is open.
                            db.ctlTran(XCM.clsDB.Enum_TranCtl.tranRollBack, False)

                        End If

                        ' 2627 is SQL Server's unique key violation: the same serial number was
                        ' inserted by another terminal at the same moment, and the user can retry.
                        ' Other SQL errors are rolled back and rethrown to the caller.
                        If ex.Number = 2627 Then

                            'エラーメッセージを出力する
                            ErrorProc(ex, False)
                            Call showMsg("E0037", New String() {"データ", "他端末で同一タイミングで処理されました。分冊を行いたい場合はもう一度登録をクリックしてください。"})

                        Else

                            Throw

                        End If

                        ' Reached after the 2627 message. Nothing is added to retArData, and the
                        ' caller sees False.
                        Return False

                    Catch ex As Exception
                        'ロールバック 
                        If db.statTran = True Then
                            ' Any non-SQL failure is rolled back in the same way, then rethrown.
                            db.ctlTran(XCM.clsDB.Enum_TranCtl.tranRollBack, False)
                        End If
                        Throw

                    End Try

                End Using
            End If

            '戻り値
            cliPRINELIN010_FLG.pExeFlg = CStr(99)

            ' The return entry carries pExeFlg "99" and a list of keys: the source key comes
            ' first, only when setExeWork returned True, and the destination key follows. One
            ' clsPRINELIN010 object is refilled for the destination after its Copy for the source
            ' has been added to the list.
            cliPRINELIN010 = New clsPRINELIN010

            If setExeWorkData = True Then
                ' 分冊元
                cliPRINELIN010.PATIENT_NO = datMainMngInfo.PATIENT_NO
                cliPRINELIN010.MNGITEM_CD = datMainMngInfo.MNGITEM_CD
                cliPRINELIN010.SERIAL_NO = datMainMngInfo.SERIAL_NO
                cliPRINELIN010_FLG.pArMngItem.Add(cliPRINELIN010.Copy)
            End If

            ' 分冊先
            cliPRINELIN010.PATIENT_NO = datBunMngInfo.PATIENT_NO
            cliPRINELIN010.MNGITEM_CD = datBunMngInfo.MNGITEM_CD
            ' The destination key uses the serial number that was inserted, not
            ' datBunMngInfo.SERIAL_NO.
            cliPRINELIN010.SERIAL_NO = pValueMaxSerialNo
            cliPRINELIN010_FLG.pArMngItem.Add(cliPRINELIN010.Copy)

            ' Each successful run adds exactly one entry to retArData.
            retArData.Add(cliPRINELIN010_FLG.Copy)

            Return True

        Catch ex As Exception
            Throw
        Finally
            pValueChk = Nothing
            pValueMaxSerialNo = Nothing
            ' Disposal happens after the Copy results have been added, so the entries in retArData
            ' are the copies and not these local objects.
            If Not cliPRINELIN010 Is Nothing Then
                cliPRINELIN010.Dispose()
            End If
            If Not cliPRINELIN010_FLG Is Nothing Then
                cliPRINELIN010_FLG.Dispose()
            End If
            cliPRINELIN010 = Nothing
            cliPRINELIN010_FLG = Nothing
        End Try

    End Function

    ' **********************************************************
    ' 機能        : 更新排他確認
    ' 引数        : No  def
    '　戻り値    : True = 分冊元情報あり / False = 分冊元情報なし
    ' 機能説明    : 分冊元情報を行ロック付きで取得する
    ' 備考        : 分冊元情報が削除されていた場合、画面を閉じる
    ' **********************************************************
    Private Function chkFind_UpdMngInfo() As Boolean

        ' Re-reads the source row with UPDLOCK, ROWLOCK and NOWAIT. With NOWAIT, SQL Server raises
        ' an error at once instead of waiting when another session holds a conflicting lock, and
        ' that error reaches the caller through Throw. Returns True only when the row is found.
        log(XCM.clsSysMst.logLevel.logDBG, "chkFind_UpdMngInfo", "更新処理排他確認 START")

        Dim arMainData As ArrayList = Nothing

        Dim updKbn As Boolean = False
        Dim cliPRINELIN010 As clsPRINELIN010 = Nothing
        Dim cliPRINELIN010_FLG As clsPRINELIN010_FLG = Nothing

        Try
            arMainData = New ArrayList
            cliPRINELIN010_FLG = New clsPRINELIN010_FLG

            'ＤＢ接続、管理物情報取得
            Using db As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)

                db.setSQL(" SELECT PATIENT_NO , " & _
                          "MNGITEM_CD ,  " & _
                          "SERIAL_NO , " & _
                          "BYOREKI_NO, " & _
                          "DIV1_CD , " & _
                          "DIV2_CD ,  " & _
                          "FIRSTRECEIVING_DT ," & _
                          "LASTRECEIVING_DT , " & _
                          "RECIPIENT_CD ,  " & _
                          "KEEPLCT_CD , " & _
                          "MNGSTATUS_CD , " & _
                          "REMARKS ,  " & _
                          "DATE1 , " & _
                          "DATE2 ,  " & _
                          "DOCTOR_CD ,  " & _
                          "MNGITEMCMB1 , " & _
                          "MNGITEMCMB2 ,  " & _
                          "MNGITEMTEXT1 , " & _
                          "MNGITEMTEXT2 ,  " & _
                          "MNGITEMCHK1 , " & _
                          "MNGITEMCHK2 , " & _
                          "MNGITEMCHK3 , " & _
                          "MNGITEMCHK4 ,  " & _
                          "VOLUMEKEY ,  " & _
                          "LASTUPDUSER_CD , " & _
                          "LASTUPD_DT   " & _
                          "FROM LTI_MNGITEMINFO  WITH(UPDLOCK,ROWLOCK,NOWAIT)  " & _
                          "WHERE  PATIENT_NO =  @PATIENT_NO" & _
                          " AND MNGITEM_CD = @MNGITEM_CD" & _
                          " AND SERIAL_NO =@SERIAL_NO", False)
                setSqlParam(db, Enum_SqlParamIndex.sqlSelMngInfo_Lock, CType(pValueSerialno, Integer), Nothing)

                'SQL 発行
                db.execQuery(GetType(datPRINELIN010F030_MngInfo_Lock), arMainData, True)

                ' A missing source row means it was deleted elsewhere. The key is reported back
                ' with PG_EXE_DELETE and the form closes, and this method still returns False so exeFunc
                ' stops.
                If arMainData.Count > 0 Then
                    updKbn = True
                Else
                    '貸出ステータス　非表示にＤＢ　変更
                    cliPRINELIN010_FLG.pExeFlg = clsPRINELIN010_FLG.PG_EXE_DELETE
                    cliPRINELIN010 = New clsPRINELIN010

                    cliPRINELIN010.PATIENT_NO = pValuePatientNo
                    cliPRINELIN010.MNGITEM_CD = pValueMngcd
                    cliPRINELIN010.SERIAL_NO = CInt(pValueSerialno)

                    cliPRINELIN010_FLG.pArMngItem.Add(cliPRINELIN010.Copy)

                    retStrExeFlg = XCM.frmBase.Enum_FormReturn.OK
                    retArData.Add(cliPRINELIN010_FLG.Copy)

                    Call showMsg("E0003", New String() {"他端末で分冊元情報が削除された", "分冊", "分冊元選択画面を再度開き直して、処理を行ってください。"})
                    ' The form closes before False is returned, so exeFunc must not touch the
                    ' screen after this result.
                    Me.Close()
                    updKbn = False
                End If

            End Using

        Catch ex As Exception
            Throw
        Finally
            If Not cliPRINELIN010 Is Nothing Then
                cliPRINELIN010.Dispose()
            End If

            If Not cliPRINELIN010_FLG Is Nothing Then
                cliPRINELIN010_FLG.Dispose()
            End If

            cliPRINELIN010 = Nothing
            cliPRINELIN010_FLG = Nothing
            arMainData = Nothing
            ' The result is assigned here, so every path that ends without an exception returns
            ' updKbn.
            chkFind_UpdMngInfo = updKbn
        End Try

    End Function

    ' **********************************************************
    ' 機能        : 分冊グループ数取得
    ' 引数        : No  def
    '　戻り値    : 分冊グループの件数
    ' 機能説明    : キーを元に同じ分冊グループの管理物の件数を取得する
    ' **********************************************************
    Private Function getBunsatuCnt() As Integer

        ' Counts the rows of the same item and patient that belong to the source's volume group. A
        ' row whose VOLUMEKEY is NULL is matched by its SERIAL_NO instead. Example: the source has
        ' serial 1 and VOLUMEKEY 1, serial 2 has VOLUMEKEY 1, and serial 3 has VOLUMEKEY NULL.
        ' Serial 3's key becomes 3, which is not in {1}, so CNT is 2.
        log(XCM.clsSysMst.logLevel.logDBG, "getBunsatuCnt", "分冊グループ数取得 START")

        Dim Data As ArrayList = Nothing

        Try
            Data = New ArrayList

            'ＤＢ接続、管理物情報取得
            Using db As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)

                ' When the source's own VOLUMEKEY is NULL, the subquery yields NULL, no row
                ' matches IN, and CNT comes back as 0.
                db.setSQL(" SELECT COUNT(*) AS CNT FROM LTI_MNGITEMINFO WHERE PATIENT_NO=@PATIENT_NO AND MNGITEM_CD=@MNGITEM_CD" & _
                          " AND CASE WHEN VOLUMEKEY IS NULL THEN SERIAL_NO ELSE VOLUMEKEY END IN ( SELECT VOLUMEKEY FROM LTI_MNGITEMINFO WHERE PATIENT_NO=@PATIENT_NO AND MNGITEM_CD=@MNGITEM_CD AND SERIAL_NO=@SERIAL_NO )", False)
                setSqlParam(db, Enum_SqlParamIndex.sqlSelBunsatuGrp, CType(pValueSerialno, Integer), Nothing)
                'SQL 発行
                db.execQuery(GetType(datPRINELIN010F030_BunsatuGrp), Data, True)

                If Data IsNot Nothing AndAlso Data.Count > 0 Then

                    ' COUNT(*) always yields one row, so the count from that row is the normal
                    ' result.
                    Return CType(Data(0), datPRINELIN010F030_BunsatuGrp).CNT

                End If

                ' The fallback of 1 is used only when the query list comes back empty.
                Return 1

            End Using

        Catch ex As Exception
            Throw
        Finally
            Data = Nothing
        End Try

    End Function
#End Region

End Class

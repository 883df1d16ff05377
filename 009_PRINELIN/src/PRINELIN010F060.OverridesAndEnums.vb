'********************************************************************************************************************
'	システム　 : 
'	機能名　　 : 
'	ファイル名 : PRINELIN010F060
'	機能　　　 : 
'	備考　　　 : 
'*********************************************************************************************************************
Partial Public Class PRINELIN010F060
    Inherits PRINELIN.PRINELIN000F010

    '定数定義

    '引数

    'データセット
    '職員マスタ
    '符号検索
    '患者検索

    'クラス
    '廃棄期限情報マスタクラス
    '管理品目マスタクラス

    'データ行
    '患者基本情報マスタデータ行
    '管理品目情報データ行
    'マスタデータ行

    '表示中の管理品目の病歴番号

#Region "列定義用Enum"
    ''' <summary>
    ''' LS_than, Equal and GT_than take -1, 0 and 1, the same signs a three-way comparison returns;
    ''' NA is set to 99 so it can never be confused with any of those three results.
    ''' </summary>
    Enum ENUM_COMPARE
        LS_than = -1
        Equal = 0
        GT_than = 1
        NA = 99
    End Enum
#End Region

#Region "メソッド"
    ''' <summary>
    ''' 閉じる処理
    ''' </summary>
    ''' <param name="pReturnValue"></param>
    ''' <remarks></remarks>
    Private Sub EndProc(ByVal pReturnValue As XCM.frmBase.Enum_FormReturn)
        ' The form's return status is settled here before closing. Once retStrExeFlg holds OK, a
        ' later CLOSE leaves it as OK. For example, a save sets OK and then F12 passes CLOSE, and
        ' the caller still sees OK. Any value other than CLOSE always overwrites the stored
        ' status.
        log(XCM.clsSysMst.logLevel.logDBG, "EndProc", "終了処理 START")

        Try
            'A-1.終了ボタン、Escキー押下時
            If pReturnValue = XCM.frmBase.Enum_FormReturn.CLOSE AndAlso retStrExeFlg <> XCM.frmBase.Enum_FormReturn.OK Then
                retStrExeFlg = pReturnValue
            ElseIf pReturnValue = XCM.frmBase.Enum_FormReturn.CLOSE AndAlso retStrExeFlg = XCM.frmBase.Enum_FormReturn.OK Then

            Else
                retStrExeFlg = pReturnValue
            End If


            ' Turning off auto-validation means the focused control's Validating handler cannot
            ' cancel the Close call that follows, so closing works even with an invalid entry on
            ' screen.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable

            Me.Close()

        Catch ex As Exception
            ' Errors go back to the caller. F12KeyProc's handler passes them to ErrorProc.
            Throw
        End Try

    End Sub

    '********************************************************************************************************************
    '	システム　 : 
    '	機能名　　 : F5キークリック
    '	ファイル名 : 
    '	機能　　　 : F5キークリック時の処理
    '	備考　　　 : 
    '	戻り値　　 : True  = 処理
    '               : False = 処理なし
    '*********************************************************************************************************************
    Public Overrides Function F5KeyProc() As Boolean
        ' Deletion is offered only in the two insert display modes. In the reference modes the key
        ' does nothing, but the function still returns True.
        log(XCM.clsSysMst.logLevel.logDBG, "F5KeyProc", "F5キークリック START")

        Try
            'A-1.[新規登録]表示モードの場合
            If pValueFuncFlg = Enum_ShowMode.eIns OrElse pValueFuncFlg = Enum_ShowMode.eHistoryIns Then
                exeDel()
            End If

            Return True

        Catch ex As Exception
            ' If exeDel throws, ErrorProc handles the error and the function falls through to End
            ' Function. It then returns Boolean's default value, False.
            ErrorProc(ex, True)
        End Try

    End Function

    '********************************************************************************************************************
    '	システム　 : 
    '	機能名　　 : F12キークリック
    '	ファイル名 : 
    '	機能　　　 : F12キークリック時の処理
    '	備考　　　 : 
    '	戻り値　　 : True  = 処理
    '               : False = 処理なし
    '*********************************************************************************************************************
    Public Overrides Function F12KeyProc() As Boolean
        ' F12 always closes the form with CLOSE, so any OK already stored by an earlier step is
        ' kept.
        log(XCM.clsSysMst.logLevel.logDBG, "F12KeyProc", "F12キークリック START")

        Try
            EndProc(XCM.frmBase.Enum_FormReturn.CLOSE)
            Return True
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Function

    '********************************************************************************************************************
    '	システム　 : 
    '	機能名　　 : 職員参照クリック
    '	ファイル名 : 
    '	機能　　　 : 職員参照クリック時の処理
    '	備考　　　 : 
    '	戻り値　　 : True  = 処理
    '               : False = 処理なし
    '*********************************************************************************************************************
    Public Overrides Function StaffFormProc() As Boolean
        ' The staff lookup is opened for whichever control has focus. CType requires that control
        ' to be an XCM.BT_MultiComboBox; otherwise the cast throws and the error goes to
        ' ErrorProc.
        log(XCM.clsSysMst.logLevel.logDBG, "StaffFormProc", "職員F1キークリック START")

        Try
            ' Clearing the field first means no earlier lookup form stays referenced if the
            ' construction below fails.
            fXSP030F010 = Nothing
            With CType(ActiveControl, XCM.BT_MultiComboBox)

                '親画面に対する明示的な参照を持つこと
                fXSP030F010 = New XSP.XSP030F010(.Name, .LinkControl, XSP.XSP030F010.Enum_ExeMode.DIALOG, .DoctorFlg)

            End With
            ' The dialog is built from the combo's own Name, LinkControl and DoctorFlg, so the
            ' result can be routed back to that combo.
            nextForm(fXSP030F010)

            ' After the dialog is shown, the base class decides the return value.
            Return MyBase.StaffFormProc


        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Function
    '********************************************************************************************************************
    '	システム　 : 
    '	機能名　　 : F7キークリック
    '	ファイル名 : 
    '	機能　　　 : F7キークリック時の処理
    '	備考　　　 : 
    '	戻り値　　 : True  = 処理
    '               : False = 処理なし
    '*********************************************************************************************************************
    Public Overrides Function F7KeyProc() As Boolean
        ' Update, like deletion on F5, runs only in the eIns and eHistoryIns display modes. Any
        ' other mode returns True without doing anything.
        log(XCM.clsSysMst.logLevel.logDBG, "F7KeyProc", "F7キークリック START")

        Try
            'A-1.[新規登録]表示モードの場合
            If pValueFuncFlg = Enum_ShowMode.eIns OrElse pValueFuncFlg = Enum_ShowMode.eHistoryIns Then
                exeUpd()
            End If

            Return True

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Function

    '********************************************************************************************************************
    '	システム　 : 
    '	機能名　　 : 画面鵜オーバーライド
    '	ファイル名 : 
    '	機能　　　 : フォーム項目設定
    '	備考　　　 : 
    '	戻り値　　 : 
    '*********************************************************************************************************************
    Public Overrides Sub repaint()
        ' The whole screen is rebuilt from the record returned by getMngItem. Controls are filled
        ' only when pFrm is set; otherwise the data is fetched and nothing is shown.
        log(XCM.clsSysMst.logLevel.logDBG, "repaint", "画面描画 START")

        ' Layout is suspended during the many control updates. The Finally block resumes it even
        ' when an error is rethrown.
        Me.SuspendLayout()

        Try
            'データ取得
            datMainMngInfo = getMngItem()

            ' Without a parent form reference, datMainMngInfo is still refreshed, but no control
            ' is touched and setLendInfo is not called.
            If Not pFrm Is Nothing Then
                '患者情報表示
                If Not datXTI_BASICINFO Is Nothing Then
                    ' The patient header comes from datXTI_BASICINFO. When that row is missing,
                    ' both header fields are blanked, so no previous patient stays on screen.
                    With datXTI_BASICINFO
                        btn003PRINELIN010F060.Text = .PATIENT_NO
                        lbl004PRINELIN010F060.Text = .PATIENT_NM
                    End With
                Else
                    btn003PRINELIN010F060.Text = ""
                    lbl004PRINELIN010F060.Text = ""
                End If

                With datMainMngInfo

                    ' In VB, comparing a String to Nothing is the same as comparing it to "", so
                    ' both null and empty VOLUMEKEY values take this branch.
                    If .VOLUMEKEY = Nothing OrElse .VOLUMEKEY = "" Then
                        ' For a record with no VOLUMEKEY, the label shows the MNG_ITEM_NO
                        ' environment text only if chkMngItem_Children finds child records for
                        ' this patient, item code and serial number. Otherwise the label is
                        ' cleared.
                        If cliLTI_MNGITEMINFO.chkMngItem_Children(.PATIENT_NO, .MNGITEM_CD, .SERIAL_NO) Then
                            Me.lbl053PRINELIN010F060.Text = XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.MNG_ITEM_NO)

                        Else
                            Me.lbl053PRINELIN010F060.Text = ""
                        End If
                    Else
                        ' Any non-empty VOLUMEKEY shows the SERIAL_NO environment text instead,
                        ' and no child lookup is made.
                        Me.lbl053PRINELIN010F060.Text = XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.SERIAL_NO)
                    End If
                End With

                ' In the division lines below, a DIV1TEXT_FLG or DIV2TEXT_FLG of "1" or "2" shows
                ' the division code, and any other value shows its name. For example, flag "2"
                ' with code A and name B displays A.
                With datMainMngInfo
                    '符号表示
                    lbl007PRINELIN010F060.Text = .MNGITEM_CD
                    lbl008PRINELIN010F060.Text = .MNGITEM_NM

                    '病歴番号
                    txt016PRINELIN010F060.Text = .BYOREKI_NO

                    ' The status row and the record number shown on screen are kept in fields, so
                    ' other code can refer to what is currently displayed.
                    Shown_Status_Data = cliLTM_MNGITEMMNGSTATUS.getMngStatusOneRec(.MNGITEM_CD, .MNGSTATUS_CD)
                    Shown_Byoreki_no = .BYOREKI_NO

                    '区分名称取得
                    '区分1
                    If datMngInfo.DIV1TEXT_FLG = CStr(1) Or datMngInfo.DIV1TEXT_FLG = CStr(2) Then
                        '区分１　区分名称表示
                        lbl011PRINELIN010F060.Text = .DIV1_CD

                    Else
                        '区分１　区分名称表示
                        lbl011PRINELIN010F060.Text = .DIV1_NM

                    End If


                    '区分2
                    If datMngInfo.DIV2TEXT_FLG = CStr(1) Or datMngInfo.DIV2TEXT_FLG = CStr(2) Then
                        '区分2　区分名称表示
                        lbl014PRINELIN010F060.Text = .DIV2_CD

                    Else
                        '区分2　区分名称表示
                        lbl014PRINELIN010F060.Text = .DIV2_NM

                    End If


                    ' The dates are copied straight from the record, except the last receiving
                    ' date, which depends on flgLastReceiving below.
                    dte018PRINELIN010F060.DateValue = .DATE1
                    dte027PRINELIN010F060.DateValue = .DATE2
                    dte032PRINELIN010F060.DateValue = .FIRSTRECEIVING_DT


                    ' When flgLastReceiving is set, today's date replaces the stored last
                    ' receiving date.
                    If flgLastReceiving Then
                        dte040PRINELIN010F060.DateValue = Today
                    Else
                        dte040PRINELIN010F060.DateValue = .LASTRECEIVING_DT
                    End If

                    '固有状態
                    setComboValue(Me.cmb034PRINELIN010F060, .MNGSTATUS_CD)

                    '保管場所
                    setComboValue(Me.cmb042PRINELIN010F060, .KEEPLCT_CD)

                    '項目1
                    setComboValue(Me.cmb020PRINELIN010F060, .MNGITEMCMB1)

                    '項目2
                    setComboValue(Me.cmb024PRINELIN010F060, .MNGITEMCMB2)

                    '主治医
                    setComboValue(Me.cmb045PRINELIN010F060, .DOCTOR_CD)

                    '受領者
                    setComboValue(Me.cmb049PRINELIN010F060, .RECIPIENT_CD)

                    '項目3
                    Me.txt029PRINELIN010F060.Text = .MNGITEMTEXT1

                    '項目4
                    Me.txt037PRINELIN010F060.Text = .MNGITEMTEXT2

                    '項目5
                    Me.chk022PRINELIN010F060.Checked = .MNGITEMCHK1 <> 0

                    '項目6
                    Me.chk030PRINELIN010F060.Checked = .MNGITEMCHK2 <> 0

                    '項目7
                    Me.chk038PRINELIN010F060.Checked = .MNGITEMCHK3 <> 0

                    '項目8
                    Me.chk047PRINELIN010F060.Checked = .MNGITEMCHK4 <> 0

                    '備考
                    Me.txt052PRINELIN010F060.Text = .REMARKS

                End With

                '貸出し区分ラベル状態セット
                setLendInfo()

            End If


        Catch ex As Exception
            ' Errors are rethrown unchanged to the caller of repaint.
            Throw

        Finally
            Me.ResumeLayout()

        End Try

    End Sub
#End Region

#Region "ユーザコントロール"

    '********************************************************************************************************************
    '	システム　 : 
    '	機能名　　 : 他動的に呼び出された画面先で(自動で)閉じられた場合
    '	ファイル名 : 
    '	機能　　　 : 確定押下で1つ前の画面まで戻した場合に発生
    '	            : 極力Textプロパティと常態プライベート変数の逐次的な値更新は避け
    '               : 戻り値の取得はこの関数で行うことを推奨します
    '	備考　　　 : ret　：終了時のステータス
    '               : de　：戻り時に戻り値のオリジナルキーと値を取得(クラスが内包する)
    '	戻り値　　 : 
    '*********************************************************************************************************************
    Public Overrides Sub rcvData(ByVal ret As XCM.frmBase.Enum_FormReturn,
                           ByVal de As DictionaryEntry)

        ' Results from a child form are merged into retArData, which holds one clsPRINELIN010_FLG
        ' group per distinct pExeFlg. Afterwards the child is disposed, and the form either closes
        ' or refreshes its state.
        log(XCM.clsSysMst.logLevel.logDBG, "rcvData", "画面遷移から戻ってきたときの処理 START")

        Dim i As Integer
        Dim k As Integer
        Dim m As Integer

        ' -1 means no group in retArData shares the returned flag yet. It must be reset after
        ' every merge, because the search loop sets it only when it finds a match.
        Dim intPrevMngItemNo As Integer = -1

        Dim clsPRINELIN010DataTmp As clsPRINELIN010 = Nothing
        Dim clsPRINELIN010FlgTmp As clsPRINELIN010_FLG = Nothing

        Dim flgDelete As Boolean = False
        Dim flgChg As Boolean
        Dim flgAdd_FlgDelete As Boolean = False
        flgChg = False
        Dim flg As Boolean = False

        Try
            Select Case de.Key
                ' retStrExeFlg takes ret only while it does not already hold OK, so once any child
                ' has returned OK, that result is kept.
                Case CST_FRM_PRINELIN010F070_ID
                    '5-4-1.リターンされた符号が既に追加済みの場合
                    If retStrExeFlg <> XCM.frmBase.Enum_FormReturn.OK Then retStrExeFlg = ret
                    ' This test lets through any non-Nothing value. The CType in the loop then
                    ' requires that value to be an ArrayList of clsPRINELIN010_FLG.
                    If Not de.Value Is Nothing OrElse TypeOf de.Value Is ArrayList Then

                        For Each clsPRINELIN010FlgItem As clsPRINELIN010_FLG In CType(de.Value, ArrayList)
                            '状態フラグで処理振り分け
                            '返却情報がリストの何番目にあるか検索する
                            'リスト内検索機能
                            For i = 0 To CType(retArData, ArrayList).Count - 1
                                ' Only the first group in retArData whose pExeFlg matches is used.
                                If clsPRINELIN010FlgItem.pExeFlg = CType(retArData.Item(i), clsPRINELIN010_FLG).pExeFlg Then
                                    intPrevMngItemNo = i
                                    Exit For
                                End If
                            Next

                            '貸出フラグ更新
                            If clsPRINELIN010FlgItem.pExeFlg = CStr(XSP.XSP000F030.ENUM_RETURN_FUNCFLG.DELETE) Then
                                ' A DELETE result makes the form close with OK after the child
                                ' form has been disposed.
                                flgDelete = True
                            End If

                            '廃棄分離
                            If clsPRINELIN010FlgItem.pExeFlg = CStr(XSP.XSP000F030.ENUM_RETURN_FUNCFLG.PURGE) Then
                                ' flgAdd_FlgDelete and flgChg are not reset between items. Once
                                ' either is set, it steers the merge for every later item in this
                                ' same call.
                                flgAdd_FlgDelete = True
                                '登録メイン情報候補を更新
                                datXTI_BASICINFO = CType(clsPRINELIN010FlgItem.pArMngItem(0), clsPRINELIN010).datPATIENT.Copy
                                '患者基本情報マスタデータ行
                                btn003PRINELIN010F060.Text = datXTI_BASICINFO.PATIENT_NO
                                lbl004PRINELIN010F060.Text = datXTI_BASICINFO.PATIENT_NM

                            End If

                            '更新系処理
                            If clsPRINELIN010FlgItem.pExeFlg = CStr(XSP.XSP000F030.ENUM_RETURN_FUNCFLG.CHK_EDIT) OrElse
                                    clsPRINELIN010FlgItem.pExeFlg = CStr(XSP.XSP000F030.ENUM_RETURN_FUNCFLG.ADD_FLG_DELETE) Then

                                flgChg = True
                            End If

                            '内容更新
                            If intPrevMngItemNo <> -1 Then
                                ' In the PURGE path, only the patient row of the matching group's
                                ' first item is replaced, by a copy of the returned first item's
                                ' patient row.
                                If flgAdd_FlgDelete Then
                                    '管理品目情報メイン候補更新①
                                    CType(CType(retArData.Item(intPrevMngItemNo), clsPRINELIN010_FLG).pArMngItem(0), clsPRINELIN010).datPATIENT = CType(clsPRINELIN010FlgItem.pArMngItem(0), clsPRINELIN010).datPATIENT.Copy

                                ElseIf flgChg Then
                                    '管理品目情報詳細候補更新
                                    For Each clsPRINELIN010DataItem As clsPRINELIN010 In clsPRINELIN010FlgItem.pArMngItem
                                        '管理品目情報詳細候補更新準備
                                        flg = False
                                        ' A returned item matches an existing item when
                                        ' PATIENT_NO, MNGITEM_CD and SERIAL_NO are all equal.
                                        For Each clsPRINELIN010DataRetArTmp As clsPRINELIN010 In CType(retArData.Item(intPrevMngItemNo), clsPRINELIN010_FLG).pArMngItem
                                            If clsPRINELIN010DataItem.PATIENT_NO = clsPRINELIN010DataRetArTmp.PATIENT_NO _
                                            AndAlso clsPRINELIN010DataItem.MNGITEM_CD = clsPRINELIN010DataRetArTmp.MNGITEM_CD _
                                            AndAlso clsPRINELIN010DataItem.SERIAL_NO = clsPRINELIN010DataRetArTmp.SERIAL_NO Then
                                                flg = True

                                                ' arLendSerialNo and arLendData are read at the same
                                                ' index m, so the two lists must stay parallel.
                                                For m = 0 To clsPRINELIN010DataItem.arLendSerialNo.Count - 1
                                                    If clsPRINELIN010FlgItem.pExeFlg = CStr(XSP.XSP000F030.ENUM_RETURN_FUNCFLG.CHK_EDIT) Then
                                                        ' For CHK_EDIT, an unseen lend serial number is
                                                        ' appended together with a copy of its lend row. A
                                                        ' serial number already present instead overwrites
                                                        ' every stored lend row with the same LENDSERIAL_NO.
                                                        If Not clsPRINELIN010DataRetArTmp.arLendSerialNo.Contains(clsPRINELIN010DataItem.arLendSerialNo(m)) Then

                                                            clsPRINELIN010DataRetArTmp.arLendSerialNo.Add(clsPRINELIN010DataItem.arLendSerialNo(m))
                                                            clsPRINELIN010DataRetArTmp.arLendData.Add(CType(clsPRINELIN010DataItem.arLendData(m), XSP.datLTI_LENDINFO_OneRec).Copy)
                                                        Else
                                                            For k = 0 To clsPRINELIN010DataRetArTmp.arLendData.Count - 1
                                                                With CType(clsPRINELIN010DataItem.arLendData(m), XSP.datLTI_LENDINFO_OneRec)
                                                                    If CType(clsPRINELIN010DataRetArTmp.arLendData(k), XSP.datLTI_LENDINFO_OneRec).LENDSERIAL_NO = .LENDSERIAL_NO Then
                                                                        clsPRINELIN010DataRetArTmp.arLendData(k) = .Copy
                                                                    End If
                                                                End With

                                                            Next
                                                        End If
                                                    Else
                                                        ' For flags other than CHK_EDIT, only the serial
                                                        ' number is merged, without duplicates, and
                                                        ' arLendData is left unchanged.
                                                        If Not clsPRINELIN010DataRetArTmp.arLendSerialNo.Contains(clsPRINELIN010DataItem.arLendSerialNo(m)) Then
                                                            clsPRINELIN010DataRetArTmp.arLendSerialNo.Add(clsPRINELIN010DataItem.arLendSerialNo(m))
                                                        End If
                                                    End If

                                                Next

                                            End If
                                        Next
                                        ' A returned item that matches no existing item is
                                        ' appended to the group as a copy.
                                        If flg = False Then
                                            CType(retArData.Item(intPrevMngItemNo), clsPRINELIN010_FLG).pArMngItem.Add(clsPRINELIN010DataItem.Copy)
                                        End If
                                    Next
                                Else
                                    '管理品目情報詳候補更新④
                                    For Each clsPRINELIN010DataItem As clsPRINELIN010 In clsPRINELIN010FlgItem.pArMngItem
                                        ' When neither flag is set, every returned item is
                                        ' appended as a copy, with no duplicate check.
                                        CType(retArData.Item(intPrevMngItemNo), clsPRINELIN010_FLG).pArMngItem.Add(clsPRINELIN010DataItem.Copy)
                                    Next
                                End If
                                ' The index is reset here so the next returned group does not
                                ' merge into this group when it finds no match of its own.
                                intPrevMngItemNo = -1
                            Else
                                ' A group whose flag is new is added whole, as a copy.
                                retArData.Add(clsPRINELIN010FlgItem.Copy)
                            End If
                        Next
                    End If

                ' The patient search returns one clsXSP000F030. Its patient number becomes a
                ' one-item group that is merged the same way as above.
                Case CST_FRM_XSP070F010_ID
                    '5-1-1.リターンされた患者番号の動作が有効だった場合(リターン用配列に要素があった場合)
                    If retStrExeFlg <> XCM.frmBase.Enum_FormReturn.OK Then retStrExeFlg = ret
                    ' The merge is skipped when the value is missing, is the wrong type, or has
                    ' pExeMode "0". Disposal of the child form below still runs.
                    If de.Value Is Nothing OrElse Not TypeOf de.Value Is XSP.clsXSP000F030 OrElse CType(de.Value, XSP.clsXSP000F030).pExeMode = "0" Then Exit Select

                    clsPRINELIN010DataTmp = New clsPRINELIN010
                    clsPRINELIN010FlgTmp = New clsPRINELIN010_FLG

                    clsPRINELIN010DataTmp.PATIENT_NO = CType(de.Value, XSP.clsXSP000F030).pPatientNo
                    ' Copies go into the lists because clsPRINELIN010DataTmp and clsPRINELIN010FlgTmp are
                    ' disposed in the Finally block.
                    clsPRINELIN010FlgTmp.pArMngItem.Add(clsPRINELIN010DataTmp.Copy)

                    ' The new group holds only the patient number. Its pExeFlg is whatever a new
                    ' clsPRINELIN010_FLG starts with, and it merges into the group with that same flag.
                    For i = 0 To CType(retArData, ArrayList).Count - 1
                        ' The matching rule here is the same pExeFlg comparison used for returned
                        ' groups.
                        If clsPRINELIN010FlgTmp.pExeFlg = CType(retArData.Item(i), clsPRINELIN010_FLG).pExeFlg Then
                            intPrevMngItemNo = i
                            Exit For
                        End If
                    Next

                    If intPrevMngItemNo <> -1 Then
                        '更新リスト
                        For Each clsPRINELIN010DataItem As clsPRINELIN010 In clsPRINELIN010FlgTmp.pArMngItem
                            CType(retArData.Item(intPrevMngItemNo), clsPRINELIN010_FLG).pArMngItem.Add(clsPRINELIN010DataItem.Copy)
                        Next
                        intPrevMngItemNo = -1

                    Else
                        ' The Finally block disposes clsPRINELIN010FlgTmp, which is why a copy is
                        ' stored rather than the object itself.
                        retArData.Add(clsPRINELIN010FlgTmp.Copy)
                    End If
            End Select

            '画面遷移発生時に選択された画面クラスのインスタンスを解放
            Select Case de.Key
                ' The child form for the key just handled is disposed and its field cleared, so
                ' the next visit creates a fresh instance.
                Case CST_FRM_PRINELIN010F070_ID
                    If Not fPRINELIN010F070 Is Nothing Then
                        fPRINELIN010F070.Dispose()
                        fPRINELIN010F070 = Nothing
                    End If
                Case CST_FRM_XSP070F010_ID
                    If Not fXSP070F010 Is Nothing Then
                        fXSP070F010.Dispose()
                        fXSP070F010 = Nothing
                    End If
            End Select

            '4-1.ExitFlgがTrue（終了）となっている場合
            If flgDelete Then
                ' Returning here skips the existence check and the state refresh. After a deletion
                ' the form simply closes with OK.
                EndProc(XCM.frmBase.Enum_FormReturn.OK)
                Return
            End If

            '4-2.符号画面から戻り、管理品目が存在しない場合
            If de.Key = CST_FRM_PRINELIN010F070_ID AndAlso Not cliLTI_MNGITEMINFO.chkMngItemFind(pValuePatientNo, pValueMngInfo, pValueSerialNo) Then
                '自身を閉じる処理
                EndProc(XCM.frmBase.Enum_FormReturn.OK)
                ' If the managed item for pValuePatientNo, pValueMngInfo and pValueSerialNo no
                ' longer exists after the item dialog returns, the form closes with OK and nothing
                ' is refreshed.
                Return
            End If

            ' Controls and lend labels are refreshed only when the child returned OK and a
            ' CHK_EDIT or ADD_FLG_DELETE result was merged.
            If ret = XCM.frmBase.Enum_FormReturn.OK AndAlso flgChg Then
                setControlState(False)
                '貸出し区分ラベル状態セット
                setLendInfo()
            End If


        Catch ex As Exception
            ' Errors are rethrown to the caller after the Finally block has released the temporary
            ' objects.
            Throw

        Finally
            ' Only the patient-search branch creates these objects. On every other path both are
            ' still Nothing and are skipped.
            If Not clsPRINELIN010DataTmp Is Nothing Then clsPRINELIN010DataTmp.Dispose()
            If Not clsPRINELIN010FlgTmp Is Nothing Then clsPRINELIN010FlgTmp.Dispose()
            intPrevMngItemNo = 0
            clsPRINELIN010DataTmp = Nothing
            clsPRINELIN010FlgTmp = Nothing
        End Try

    End Sub

#End Region

#Region "列挙体"
    ''' <summary>
    ''' 表示モード Enum定義
    ''' </summary>
    ''' <remarks></remarks>
    Enum Enum_ShowMode
        ''' <summary>
        ''' With no explicit values, the members are numbered 0 to 3 in order. Only eIns and
        ''' eHistoryIns let F5 and F7 run.
        ''' </summary>
        eIns '通常起動
        eHistoryReference '履歴参照
        eReference '参照
        eHistoryIns
    End Enum
    ''' <summary>
    ''' SqlParam列挙体
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum Enum_SqlParamIndex
        ''' <summary>
        ''' With no explicit values, the members are numbered 0 through 8 in declaration order.
        ''' Inserting or reordering members shifts the index each one stands for.
        ''' </summary>
        sqlSelMngInfo
        sqlSelMngInfo_Lock
        sqlUpdMngInfo
        sqlDelMngInfo
        sqlSelMngInfo_BunsatuGrp
        sqlSelMngInfo_ByorekiNo_Lock
        sqlUpdMngInfo_ByorekiNo
        sqlDelLendInfo
        sqlSelLendInfo_Lock

    End Enum
#End Region

End Class

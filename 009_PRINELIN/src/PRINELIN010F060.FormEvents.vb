' Shows the detail of one managed item, keyed by patient number, item code and serial number, and
' lets the user update it, delete it or open its lending history. The load handler first checks
' that the record still exists, then fills the lookup combos and sets the text, visibility and
' validation of three shared buttons from pValueFuncFlg. Each button click is routed by that same
' mode: exeUpd and exeDel both run chkData and then exeFunc, with True for update and False for
' delete, and end the form with OK only when both succeed. Form-level fields set during load
' (pFrm, the cli* helpers, datXTI_BASICINFO, retArData, pbExclusive) are shared by the handlers.
' The closing handler uses them to notify the owner through backForm, calls delStartStatus when
' pbExclusive is set, and then disposes and clears them.
Partial Public Class PRINELIN010F060
    Inherits PRINELIN.PRINELIN000F010

    ' ------------------------------------------------------------------------------
    '　 処理概要 : フォームロード処理
    '　　機能   : 
    '　　備考   :
    ' -------------------------------------------------------------------------------
    Private Sub PRINELIN010F060_Load(sender As System.Object, e As System.EventArgs)
        log(XCM.clsSysMst.logLevel.logNML, "PRINELIN010F060_Load", "フォームを開くイベント")
        ' Every local is released in the Finally block, so each starts as Nothing; the Finally
        ' checks then still work when an exception or an early Exit Sub comes before a value is
        ' assigned.
        Dim dtblWork1 As DataTable = Nothing
        Dim dtblWork2 As DataTable = Nothing
        Dim dtblStatus As DataTable = Nothing
        Dim dtblKeeplct As DataTable = Nothing
        Dim dtblDiv1 As DataTable = Nothing
        Dim dtblDiv2 As DataTable = Nothing
        Dim dtblDoctor As DataTable = Nothing
        Dim dtblStaff As DataTable = Nothing
        Dim objPRINELIN010 As clsPRINELIN010 = Nothing
        Dim objPRINELIN010Flg As clsPRINELIN010_FLG = Nothing
        '***20151026 START
        Dim clsKeeplct As XSP.clsLTM_MNGITEMKEEPLCT = Nothing
        Dim clsLendCmb As XSP.clsLTM_LENDCMB = Nothing
        Dim clsStaff As XSP.clsXTM_STAFF = Nothing
        Dim clsMngItem As XSP.clsLTM_MNGITEM = Nothing
        '***20151026 END
        Try
            '参照モードの場合、タイトルを加工
            If pValueFuncFlg = Enum_ShowMode.eReference OrElse _
               pValueFuncFlg = Enum_ShowMode.eHistoryReference Then
                ' The reference and history reference modes put CST_TITLE_REF in front of the
                ' existing caption; every other mode keeps the caption unchanged.
                Me.Text = CST_TITLE_REF & Me.Text
            End If
            '管理物状況マスタクラス生成
            cliLTM_MNGITEMMNGSTATUS = New XSP.clsLTM_MNGITEMMNGSTATUS
            ' These cli* fields outlive Load and are used by the button handlers; FormClosing
            ' disposes some of them and sets all of them to Nothing.
            cliXTI_BASICINFO = New XCM.clsXTI_BASICINFO
            cliLTI_MNGITEMINFO = New XSP.clsLTI_MngItemInfo
            cliStaff = New XSP.clsStaff
            cliLTI_LENDINFO = New XSP.clsLTI_LENDINFO
            retArData = New ArrayList
            objPRINELIN010Flg = New clsPRINELIN010_FLG
            objPRINELIN010 = New clsPRINELIN010
            clsKeeplct = New XSP.clsLTM_MNGITEMKEEPLCT
            clsLendCmb = New XSP.clsLTM_LENDCMB
            clsStaff = New XSP.clsXTM_STAFF
            clsMngItem = New XSP.clsLTM_MNGITEM
            ' pFrm is the owner form; setCancelFlg, Select and backForm are called on it later,
            ' including in the early exits just below.
            pFrm = Me.Owner
            ' When flgStatus is set, setStartStatus must succeed for the patient before anything
            ' is loaded. On failure the owner is flagged cancel and the form ends with CANCEL. On
            ' success pbExclusive is set, and that is what makes FormClosing call delStartStatus.
            If flgStatus Then
                If Not setStartStatus(pValuePatientNo) Then
                    pFrm.setCancelFlg(True)
                    Call EndProc(XCM.frmBase.Enum_FormReturn.CANCEL)
                    Exit Sub
                Else
                    pbExclusive = True
                End If
            End If
            'データ存在チェック
            If Not cliLTI_MNGITEMINFO.chkMngItemFind(pValuePatientNo, pValueMngInfo, pValueSerialNo) Then
                ' The record was deleted on another terminal. The form still ends with enmFormOK
                ' and returns PG_EXE_DELETE with the patient number, item code and serial number, so
                ' the owner can act on the vanished record. The cancel flag is set as well.
                showMsg("E0003", {"他端末で管理物情報が削除されている", "表示", Nothing})
                'アラートは上げるが、戻り値はない
                objPRINELIN010Flg.pExeFlg = clsPRINELIN010_FLG.PG_EXE_DELETE
                objPRINELIN010.PATIENT_NO = pValuePatientNo
                objPRINELIN010.MNGITEM_CD = pValueMngInfo
                objPRINELIN010.SERIAL_NO = pValueSerialNo
                ' Copies are added because objPRINELIN010 and objPRINELIN010Flg are disposed in the Finally
                ' block below, and passing the originals would hand the owner disposed objects.
                objPRINELIN010Flg.pArMngItem.Add(objPRINELIN010.Copy)
                retArData.Add(objPRINELIN010Flg.Copy)
                pFrm.setCancelFlg(True)
                Call EndProc(XCM.frmBase.Enum_FormReturn.OK)
                Exit Sub
            End If
            '患者基本情報
            datXTI_BASICINFO = cliXTI_BASICINFO.getPatientOneRec(pValuePatientNo)
            '管理物マスタ
            datMngInfo = clsMngItem.getMngItem_OneRec(pValueMngInfo)
            '管理状況コンボ
            dtblStatus = cliLTM_MNGITEMMNGSTATUS.getMngItemMngStatusList(pValueMngInfo)
            ' Each combo is bound to a Copy of its table, so it does not share the table that the
            ' Finally block disposes when Load ends.
            Me.cmb034PRINELIN010F060.DataSource = dtblStatus.Copy
            Me.cmb034PRINELIN010F060.setDropDownWidth()
            '保管場所コンボ
            dtblKeeplct = clsKeeplct.getMngKeepLctList(pValueMngInfo)
            Me.cmb042PRINELIN010F060.DataSource = dtblKeeplct.Copy
            Me.cmb042PRINELIN010F060.setDropDownWidth()
            '貸出コンボ
            dtblDiv1 = clsLendCmb.getLendCmbList(pValueMngInfo, CStr(1))
            Me.cmb020PRINELIN010F060.DataSource = dtblDiv1.Copy
            Me.cmb020PRINELIN010F060.setDropDownWidth()
            ' Both lend combos come from the same list call for this item code: division "1" feeds
            ' cmb020 and division "2" feeds cmb024.
            dtblDiv2 = clsLendCmb.getLendCmbList(pValueMngInfo, CStr(2))
            Me.cmb024PRINELIN010F060.DataSource = dtblDiv2.Copy
            Me.cmb024PRINELIN010F060.setDropDownWidth()
            '医師コンボ
            dtblDoctor = clsStaff.getDoctorList
            ' The doctor combo gets only the doctor list, while the business staff combo below
            ' gets every staff row from getALL_Staff.
            Me.cmb045PRINELIN010F060.DataSource = dtblDoctor.Copy
            Me.cmb045PRINELIN010F060.setDropDownWidth()
            '業務担当者コンボ
            dtblStaff = clsStaff.getALL_Staff()
            Me.cmb049PRINELIN010F060.DataSource = dtblStaff.Copy
            Me.cmb049PRINELIN010F060.setDropDownWidth()
            'ボタンの表示
            Select Case pValueFuncFlg
                ' History reference keeps only btn006 visible, labelled for lending history. No
                ' button validates, because the only action opens another form.
                Case Enum_ShowMode.eHistoryReference
                    Me.btn004PRINELIN000F010.Text = ""
                    Me.btn005PRINELIN000F010.Text = ""
                    Me.btn006PRINELIN000F010.Text = CST_BTN_LEND_TEXT
                    Me.btn004PRINELIN000F010.Visible = False
                    Me.btn005PRINELIN000F010.Visible = False
                    Me.btn006PRINELIN000F010.Visible = True
                    Me.btn004PRINELIN000F010.CausesValidation = False
                    Me.btn005PRINELIN000F010.CausesValidation = False
                    Me.btn006PRINELIN000F010.CausesValidation = False
                ' Plain reference hides and blanks all three shared buttons, so btn007 is the only
                ' button left that acts.
                Case Enum_ShowMode.eReference
                    Me.btn004PRINELIN000F010.Text = ""
                    Me.btn005PRINELIN000F010.Text = ""
                    Me.btn006PRINELIN000F010.Text = ""
                    Me.btn004PRINELIN000F010.Visible = False
                    Me.btn005PRINELIN000F010.Visible = False
                    Me.btn006PRINELIN000F010.Visible = False
                    Me.btn004PRINELIN000F010.CausesValidation = False
                    Me.btn005PRINELIN000F010.CausesValidation = False
                    Me.btn006PRINELIN000F010.CausesValidation = False
                ' History registration maps btn004 to delete, btn005 to update and btn006 to
                ' lending history. Only the update button causes validation, so input is validated
                ' before exeUpd runs.
                Case Enum_ShowMode.eHistoryIns
                    Me.btn004PRINELIN000F010.Text = CST_BTN_DEL_TEXT
                    Me.btn005PRINELIN000F010.Text = CST_BTN_UPD_TEXT
                    Me.btn006PRINELIN000F010.Text = CST_BTN_LEND_TEXT
                    Me.btn004PRINELIN000F010.Visible = True
                    Me.btn005PRINELIN000F010.Visible = True
                    Me.btn006PRINELIN000F010.Visible = True
                    Me.btn004PRINELIN000F010.CausesValidation = False
                    Me.btn005PRINELIN000F010.CausesValidation = True
                    Me.btn006PRINELIN000F010.CausesValidation = False
                ' Update mode shifts the actions one button to the right: btn004 is hidden, btn005
                ' deletes and btn006 updates with validation. Any mode without a case here leaves
                ' the buttons unchanged.
                Case Enum_ShowMode.eIns ' 更新モード
                    Me.btn004PRINELIN000F010.Text = ""
                    Me.btn005PRINELIN000F010.Text = CST_BTN_DEL_TEXT
                    Me.btn006PRINELIN000F010.Text = CST_BTN_UPD_TEXT
                    Me.btn004PRINELIN000F010.Visible = False
                    Me.btn005PRINELIN000F010.Visible = True
                    Me.btn006PRINELIN000F010.Visible = True
                    Me.btn004PRINELIN000F010.CausesValidation = False
                    Me.btn005PRINELIN000F010.CausesValidation = False
                    Me.btn006PRINELIN000F010.CausesValidation = True
            End Select
            '初期コントロール設定
            setControlState(False)

        Catch ex As Exception
            ' The cancel flag goes through CType(Me.Owner) instead of pFrm, because the error may
            ' happen before pFrm is assigned.
            Call ErrorProc(ex, True)
            CType(Me.Owner, XCM.frmBase).setCancelFlg(True)
            Call EndProc(XCM.frmBase.Enum_FormReturn.CANCEL)
        Finally
            ' Finally also runs after the Exit Sub paths above. That is why the deleted-record
            ' branch stores copies in retArData and not these objects.
            If Not objPRINELIN010 Is Nothing Then
                objPRINELIN010.Dispose()
            End If
            If Not objPRINELIN010Flg Is Nothing Then
                objPRINELIN010Flg.Dispose()
            End If
            If Not dtblWork1 Is Nothing Then
                dtblWork1.Dispose()
            End If
            If Not dtblWork2 Is Nothing Then
                dtblWork2.Dispose()
            End If
            If Not dtblStatus Is Nothing Then
                dtblStatus.Dispose()
            End If
            If Not dtblKeeplct Is Nothing Then
                dtblKeeplct.Dispose()
            End If
            If Not dtblDiv1 Is Nothing Then
                dtblDiv1.Dispose()
            End If
            If Not dtblDiv2 Is Nothing Then
                dtblDiv2.Dispose()
            End If
            If Not dtblDoctor Is Nothing Then
                dtblDoctor.Dispose()
            End If
            If Not dtblStaff Is Nothing Then
                dtblStaff.Dispose()
            End If
            If Not clsMngItem Is Nothing Then
                clsMngItem.Dispose()
            End If
            objPRINELIN010 = Nothing
            objPRINELIN010Flg = Nothing
            dtblWork1 = Nothing
            dtblWork2 = Nothing
            dtblStatus = Nothing
            dtblKeeplct = Nothing
            dtblDiv1 = Nothing
            dtblDiv2 = Nothing
            dtblDoctor = Nothing
            dtblStaff = Nothing
            '***20151026 START
            clsKeeplct = Nothing
            clsLendCmb = Nothing
            clsStaff = Nothing
            clsMngItem = Nothing
            '***20151026 END
        End Try
    End Sub

    ' ------------------------------------------------------------------------------
    '　 処理概要 : クローズイベント処理
    '　　機能   : 
    '　　備考   :
    ' -------------------------------------------------------------------------------
    Private Sub PRINELIN010F060_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        log(XCM.clsSysMst.logLevel.logNML, "PRINELIN010F060_FormClosing", "フォームクローズ START")
        Dim dic As DictionaryEntry = Nothing
        Dim MngItemFlg As Boolean = False
        Try
            Try
                ' dic pairs this form's Name with retArData and is built first, so the inner
                ' Finally can still pass it to the owner if delStartStatus throws.
                dic = New DictionaryEntry(Me.Name, retArData)
                ' The start status is released only when Load set pbExclusive after a successful
                ' setStartStatus.
                If pbExclusive Then
                    delStartStatus()
                End If

            Catch ex As Exception
                Call ErrorProc(ex, True)
            Finally
                ' setCloseFlg, reselecting the owner and backForm run even when delStartStatus
                ' fails, so the owner is still notified.
                setCloseFlg()
                pFrm.Select()
                ' Only an PRINELIN010F050 owner is told that the item changed, and only when the form
                ' ended with enmFormOK. Every other owner gets False.
                If pFrm.Name = CST_FRM_PRINELIN010F050_ID Then
                    ' Worked cases: with owner F050 and result OK the call is backForm(True, OK,
                    ' dic); with owner F050 and result CANCEL it is backForm(False, CANCEL, dic);
                    ' for any other owner the first argument is False.
                    If retStrExeFlg = XCM.frmBase.Enum_FormReturn.OK Then
                        MngItemFlg = True
                    End If
                    pFrm.backForm(MngItemFlg, retStrExeFlg, dic)
                Else
                    pFrm.backForm(False, retStrExeFlg, dic)
                End If
            End Try

            ' Disposal happens only after the owner has been notified. An exception here goes to
            ' the outer Catch, and the outer Finally still clears the fields.
            If Not cliXTI_BASICINFO Is Nothing Then
                cliXTI_BASICINFO.Dispose()
            End If
            If Not cliLTI_MNGITEMINFO Is Nothing Then
                cliLTI_MNGITEMINFO.Dispose()
            End If
            ' The child-form fields stay Nothing unless the matching button opened them, hence
            ' each check.
            If Not fXSP030F010 Is Nothing Then
                fXSP030F010.Dispose()
            End If
            If Not fPRINELIN010F070 Is Nothing Then
                fPRINELIN010F070.Dispose()
            End If
            If Not cliLTI_LENDINFO Is Nothing Then
                cliLTI_LENDINFO.Dispose()
            End If
            If Not fXSP070F010 Is Nothing Then
                fXSP070F010.Dispose()
            End If
        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            ' After closing, the parameters, helpers and owner reference are all Nothing, so any
            ' later use of this instance must set them again.
            dic = Nothing
            pFrm = Nothing
            pValuePatientNo = Nothing
            pValueMngInfo = Nothing
            pValueSerialNo = Nothing
            cliLTM_MNGITEMMNGSTATUS = Nothing
            cliXTI_BASICINFO = Nothing
            cliLTI_MNGITEMINFO = Nothing
            cliLTI_LENDINFO = Nothing
            cliStaff = Nothing
            datXTI_BASICINFO = Nothing
            datMainMngInfo = Nothing
            datMngInfo = Nothing
            datLTI_LENDINFO = Nothing
            '***20151210 START
            pValueFuncFlg = Nothing
            CST_DEFAULT_COLOR = Nothing
            retArData = Nothing
            Shown_Byoreki_no = Nothing
            Shown_Status_Data = Nothing
            flgLastReceiving = Nothing
            fXSP030F010 = Nothing
            fPRINELIN010F070 = Nothing
            fXSP070F010 = Nothing
            CST_DEFAULT_FRMSIZE = Nothing
            '***20151210 END
        End Try
    End Sub

    ' ------------------------------------------------------------------------------
    '　 処理概要 : 画面表示イベント処理
    '　　機能   : 
    '　　備考   :
    ' -------------------------------------------------------------------------------
    Private Sub PRINELIN010F060_Shown(sender As Object, e As System.EventArgs)
        log(XCM.clsSysMst.logLevel.logNML, "PRINELIN010F060_Shown", "画面表示 START")
        Try
            ' Called once the form is visible. The empty marked block below is where post-display
            ' work for a subclass goes.
            repaint()
            'サブクラス用：画面表示後の処理ここから-------------------------------------------------

            'サブクラス用：画面表示後の処理ここまで-------------------------------------------------

        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try
    End Sub

    ' ------------------------------------------------------------------------------
    '　 処理概要 : 患者番号ボタンクリック
    '　　機能   : 
    '　　備考   :
    ' -------------------------------------------------------------------------------
    Private Sub btn003PRINELIN010F060_Click(sender As System.Object, e As System.EventArgs) Handles btn003PRINELIN010F060.Click
        log(XCM.clsSysMst.logLevel.logNML, "btn003PRINELIN010F060_Click", "患者番号クリック START")
        Try
            ' The wait cursor is restored in Finally even when opening the search form fails.
            Me.Cursor = Cursors.WaitCursor
            ' The field is replaced without disposing the previous instance; FormClosing disposes
            ' only the instance it holds at that time.
            fXSP070F010 = Nothing
            ' The patient search form is opened in select mode and receives the button's current
            ' text.
            fXSP070F010 = New XSP.XSP070F010(XSP.XSP000F030.Enum_XSP000F030_ExeMode._2_SELECT, btn003PRINELIN010F060.Text, Nothing, False)
            nextForm(fXSP070F010)
        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ' ------------------------------------------------------------------------------
    '　 処理概要 : 削除ボタンクリック処理
    '　　機能   : 履歴登録時
    '　　備考   :
    ' -------------------------------------------------------------------------------
    Private Sub btn004PRINELIN000F010_Click(sender As Object, e As System.EventArgs) Handles btn004PRINELIN000F010.Click
        log(XCM.clsSysMst.logLevel.logNML, "btn004PRINELIN000F010_Click", "履歴登録.削除ボタン START")
        Try
            Me.Cursor = Cursors.WaitCursor
            ' This handler acts only in history registration mode, which is the only mode where
            ' Load makes btn004 visible as delete.
            If pValueFuncFlg = Enum_ShowMode.eHistoryIns Then
                '履歴登録の場合削除処理関数クリック
                exeDel()
            End If
        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ' ------------------------------------------------------------------------------
    '　 処理概要 : 更新・削除ボタン処理
    '　　機能   :  
    '　　備考   :
    ' -------------------------------------------------------------------------------
    Private Sub btn005PRINELIN000F010_Click(sender As Object, e As System.EventArgs) Handles btn005PRINELIN000F010.Click
        log(XCM.clsSysMst.logLevel.logNML, "btn005PRINELIN000F010_Click", "履歴登録.更新ボタン、更新モード.削除ボタン START")
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The same button deletes in update mode and updates in history registration mode,
            ' matching the labels set in Load; in any other mode it does nothing.
            If pValueFuncFlg = Enum_ShowMode.eIns Then
                '更新モードの削除処理関数クリック
                exeDel()
            ElseIf pValueFuncFlg = Enum_ShowMode.eHistoryIns Then
                '更新処理関数クリック
                Call exeUpd()
            End If

        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ' ------------------------------------------------------------------------------
    '　 処理概要 : 更新、もしくは履歴へ移動ボタン
    '　　機能   : 
    '　　備考   :
    ' -------------------------------------------------------------------------------
    Private Sub btn006PRINELIN000F010_Click(sender As Object, e As System.EventArgs) Handles btn006PRINELIN000F010.Click
        log(XCM.clsSysMst.logLevel.logNML, "btn006PRINELIN000F010_Click", "履歴.貸出履歴ボタン、参照.貸出履歴ボタン、更新モード.更新ボタン" & vbTab & " START")
        Try
            '　貸出ボタンクリック　処理関数クリック
            Me.Cursor = Cursors.WaitCursor
            ' Both history modes open the lending history. Every other mode runs exeUpd, which
            ' includes eReference, although the button is hidden there.
            If pValueFuncFlg = Enum_ShowMode.eHistoryReference OrElse
               pValueFuncFlg = Enum_ShowMode.eHistoryIns Then
                Call exeShownPRINELIN010F070()
            Else
                exeUpd()
            End If
        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ' ------------------------------------------------------------------------------
    '　 処理概要 : 終了ボタンクリック処理
    '　　機能   :  
    '　　備考   :
    ' -------------------------------------------------------------------------------
    Private Sub btn007PRINELIN000F010_Click(sender As Object, e As System.EventArgs) Handles btn007PRINELIN000F010.Click
        log(XCM.clsSysMst.logLevel.logNML, "btn007PRINELIN000F010_Click", "終了ボタンクリック START")
        Try
            ' The end button closes with CANCEL and runs no checks, so nothing that was entered is
            ' saved.
            EndProc(XCM.frmBase.Enum_FormReturn.CANCEL)
        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try
    End Sub
    ' ------------------------------------------------------------------------------
    '　 処理概要 : 医師クリック処理（医師の有り無し）
    '　　機能   : 
    '　　備考   :
    ' -------------------------------------------------------------------------------
    Private Sub btn044PRINELIN010F060_Click(sender As System.Object, e As System.EventArgs) Handles btn044PRINELIN010F060.Click
        log(XCM.clsSysMst.logLevel.logNML, "btn044PRINELIN010F060_Click", "医師ボタンクリック START")
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The doctor combo and its label are passed to dspStaffForm by Name, in search mode,
            ' together with the combo's DoctorFlg.
            cliStaff.dspStaffForm(Me, cmb045PRINELIN010F060.Name, lbl046PRINELIN010F060.Name, XSP.clsStaff.Enum_DspMode.DSPMODE_SEARCH, cmb045PRINELIN010F060.DoctorFlg)

        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ' ------------------------------------------------------------------------------
    '　 処理概要 : 受領者クリック処理（受領者の有り無し）
    '　　機能   : 
    '　　備考   :
    ' -------------------------------------------------------------------------------
    Private Sub btn048PRINELIN010F060_Click(sender As System.Object, e As System.EventArgs) Handles btn048PRINELIN010F060.Click
        log(XCM.clsSysMst.logLevel.logNML, "btn048PRINELIN010F060_Click", "受領者ボタンクリック START")
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Same staff search as the doctor button, but aimed at the receiver combo cmb049 and
            ' its label lbl050.
            cliStaff.dspStaffForm(Me, cmb049PRINELIN010F060.Name, lbl050PRINELIN010F060.Name, XSP.clsStaff.Enum_DspMode.DSPMODE_SEARCH, cmb049PRINELIN010F060.DoctorFlg)

        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ' ------------------------------------------------------------------------------
    '　 処理概要 : 管理状況コンボボックス変更イベント
    '　　機能   : 
    '　　備考   :
    ' -------------------------------------------------------------------------------
    Private Sub cmb034PRINELIN010F060_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmb034PRINELIN010F060.SelectedIndexChanged
        Try
            ' A change made while the combo cannot take focus, such as binding during Load before
            ' the form is visible, is logged only at debug level. In both cases setRequiredControl
            ' re-evaluates the required fields for the chosen status.
            If cmb034PRINELIN010F060.CanFocus Then
                log(XCM.clsSysMst.logLevel.logNML, "cmb034PRINELIN010F060_SelectedIndexChanged", "管理状況コード変更イベント")
            Else
                log(XCM.clsSysMst.logLevel.logDBG, "cmb034PRINELIN010F060_SelectedIndexChanged", "管理状況コード変更イベント")
            End If
            '必須項目制御
            setRequiredControl()

        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try
    End Sub

    ' ------------------------------------------------------------------------------
    '　 処理概要 : 貸出履歴表示処理
    '　　機能   : 
    '　　備考   :
    ' -------------------------------------------------------------------------------
    Private Sub exeShownPRINELIN010F070()
        log(XCM.clsSysMst.logLevel.logDBG, "貸出履歴表示", "貸出履歴表示 START")
        Try
            ' Only history registration opens the lending history in its eIns mode. Any other
            ' caller, in practice history reference, gets eRefarence. The patient data loaded in
            ' Load is passed along.
            fPRINELIN010F070 = Nothing
            '貸出履歴へ
            If pValueFuncFlg = Enum_ShowMode.eHistoryIns Then
                fPRINELIN010F070 = New PRINELIN010F070(PRINELIN010F070.Enum_PRINELIN010F070_Shown.eIns, pValuePatientNo, pValueMngInfo, pValueSerialNo, datXTI_BASICINFO)
            Else
                fPRINELIN010F070 = New PRINELIN010F070(PRINELIN010F070.Enum_PRINELIN010F070_Shown.eRefarence, pValuePatientNo, pValueMngInfo, pValueSerialNo, datXTI_BASICINFO)
            End If
            nextForm(fPRINELIN010F070)
        Catch ex As Exception
            ' Rethrown so that the calling click handler reports the error through ErrorProc and
            ' restores the cursor.
            Throw
        End Try
    End Sub

    ' ------------------------------------------------------------------------------
    '　 処理概要 : 更新処理
    '　　機能   : 
    '　　備考   :
    ' -------------------------------------------------------------------------------
    Private Sub exeUpd()
        log(XCM.clsSysMst.logLevel.logDBG, "exeUpd", "更新処理 START")
        Try
            'チェック
            If Not chkData(True) Then
                Exit Sub
            End If
            '処理機能貸出実行
            If Not exeFunc(True) Then
                Exit Sub
            End If
            Call EndProc(XCM.frmBase.Enum_FormReturn.OK)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ' ------------------------------------------------------------------------------
    '　 処理概要 : 削除処理
    '　　機能   : 
    '　　備考   :
    ' -------------------------------------------------------------------------------
    Private Sub exeDel()
        log(XCM.clsSysMst.logLevel.logDBG, "exeDel", "削除処理 START")
        Try
            'チェック
            If Not chkData(False) Then
                Exit Sub
            End If
            If Not exeFunc(False) Then
                Exit Sub
            End If
            Call EndProc(XCM.frmBase.Enum_FormReturn.OK)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ' ------------------------------------------------------------------------------
    '　 処理概要 : 明細情報取得
    '　　機能   : 
    '　　備考   :
    ' -------------------------------------------------------------------------------
    Private Function getMngItem() As datPRINELIN010F060_MngInfo
        log(XCM.clsSysMst.logLevel.logDBG, "getMngItem", "明細情報取得 START")
        ' When the query returns no row, the caller gets the new empty instance created below, not
        ' Nothing.
        getMngItem = Nothing
        Dim retAryMngInfo As ArrayList = Nothing
        Try
            getMngItem = New datPRINELIN010F060_MngInfo
            retAryMngInfo = New ArrayList
            ' The Using block disposes the DB object even when the query throws.
            Using cliMngDB As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                With cliMngDB
                    ' LEFT JOINs keep the item row even when a master row for the item, division,
                    ' status or location is missing; the joined name columns are then null. Each
                    ' master is joined on MNGITEM_CD plus its own code.
                    .setSQL(" SELECT A.PATIENT_NO ,A.MNGITEM_CD ,A.SERIAL_NO ,A.DIV1_CD ,A.DIV2_CD" _
                            & ", A.BYOREKI_NO " _
                            & " ,A.FIRSTRECEIVING_DT ,A.LASTRECEIVING_DT ,A.RECIPIENT_CD ,A.KEEPLCT_CD ,A.MNGSTATUS_CD ,A.REMARKS ,A.DATE1 ,A.DATE2 ,A.DOCTOR_CD" _
                            & " ,A.MNGITEMCMB1 ,A.MNGITEMCMB2 ,A.MNGITEMTEXT1 ,A.MNGITEMTEXT2 ,A.MNGITEMCHK1 ,A.MNGITEMCHK2 ,A.MNGITEMCHK3 ,A.MNGITEMCHK4" _
                            & " ,A.VOLUMEKEY ,A.LASTUPDUSER_CD ,A.LASTUPD_DT" _
                            & " ,B.MNGITEM_NM ,B.DIV1TITLE ,B.DIV2TITLE ,B.DATE1TITLE ,B.DATE2TITLE ,B.MNGITEMTEXT1TITLE ,B.MNGITEMTEXT2TITLE" _
                            & " ,B.MNGITEMCHK1TITLE ,B.MNGITEMCHK2TITLE ,B.MNGITEMCHK3TITLE ,B.MNGITEMCHK4TITLE" _
                            & " ,C.DIV1_NM ,D.DIV2_NM ,E.MNGSTATUS_NM ,F.KEEPLCT_NM" _
                            & " FROM LTI_MNGITEMINFO A LEFT JOIN LTM_MNGITEM B ON A.MNGITEM_CD = B.MNGITEM_CD" _
                            & " LEFT JOIN LTM_DIV1 C ON A.MNGITEM_CD = C.MNGITEM_CD AND A.DIV1_CD = C.DIV1_CD" _
                            & " LEFT JOIN LTM_DIV2 D ON A.MNGITEM_CD = D.MNGITEM_CD AND A.DIV2_CD = D.DIV2_CD" _
                            & " LEFT JOIN LTM_MNGITEMMNGSTATUS E ON A.MNGITEM_CD = E.MNGITEM_CD AND A.MNGSTATUS_CD = E.MNGSTATUS_CD" _
                            & " LEFT JOIN LTM_MNGITEMKEEPLCT F ON A.MNGITEM_CD = F.MNGITEM_CD AND A.KEEPLCT_CD = F.KEEPLCT_CD" _
                            & " WHERE " _
                            & " A.PATIENT_NO =  @PATIENT_NO" _
                            & " AND A.MNGITEM_CD = @MNGITEM_CD AND A.SERIAL_NO =@SERIAL_NO", False)
                    ' Parameters are filled through the sqlSelMngInfo index, and only the serial
                    ' number is passed in explicitly here.
                    setSqlParam(cliMngDB, Enum_SqlParamIndex.sqlSelMngInfo, pValueSerialNo, Nothing)
                    .execQuery(GetType(datPRINELIN010F060_MngInfo), retAryMngInfo, True)
                    If Not retAryMngInfo Is Nothing AndAlso
                         retAryMngInfo.Count > 0 Then
                        ' Only the first returned row is used, and a copy of it is returned.
                        getMngItem = CType(retAryMngInfo(0), datPRINELIN010F060_MngInfo).copy
                    End If
                End With
            End Using
        Catch ex As Exception
            ' Rethrown unchanged so the caller handles the error; the Finally below still releases
            ' the result list.
            Throw
        Finally
            retAryMngInfo = Nothing
        End Try
    End Function

End Class

' Drives the split-volume (分冊) registration screen. repaint loads the source management record,
' copies it into datBunMngInfo and fills the upper (source) panel from the record. It resets the
' lower (destination) panel to defaults and colours the required receiving-date labels through
' setRequiredControl and ChkRequiredReceivingDt. setExeWork later copies the controls back into
' both records, so repaint must run first to create datBunMngInfo. The function-key handlers hand
' off to base-form buttons or a staff dialog. rcvData handles the return from a child form,
' recording the result in retStrExeFlg and retArData and closing the screen after an update.
Option Explicit On

Imports XCM
Imports XCM.clsCom

Partial Public Class PRINELIN010F030
    Inherits PRINELIN000F010

#Region " Enum定義 "
    '比較結果
    Enum ENUM_COMPARE
        ''' <summary>
        ''' The first three members match the sign of the value CmpReceivingDt returns from
        ''' DateTime.Compare. NA (99) lies outside that range, so a missing date can't be mistaken
        ''' for a comparison result.
        ''' </summary>
        LS_than = -1        '小なり
        Equal = 0           'イコール
        GT_than = 1         '大なり
        NA = 99             '比較NA
    End Enum
#End Region

#Region "共通メソッド"

    ''' <summary>
    ''' The members are zero-based and consecutive, so each one names a SQL statement by its
    ''' position.
    ''' </summary>
    Private Enum Enum_SqlParamIndex
        sqlSelMngInfo = 0    '管理Mng情報取得SQL
        sqlSelMngInfo_Lock = 1    '管理Mng情報取得SQL(行ロック)
        sqlUpdMngInfo = 2    '管理Mng情報更新SQL
        sqlInsMngInfo = 3    '管理Mng情報挿入SQL
        sqlSelMaxMngInfo = 4    '最大管理Mng情報取得SQL
        sqlSelBunsatuGrp = 5    '分冊グループ取得SQL
        sqlSel_LendInfo_BackDt_Find = 6    '貸出情報(返却日検索用)取得SQL

    End Enum

#End Region

    ''' <summary>
    '''   設定/変更 (フォーム→メモリ)
    ''' </summary>
    Private Function setExeWork() As Boolean
        ' Returns True only when at least one source-panel control differs from datMainMngInfo.
        ' The destination record is overwritten every time and never affects the result. The False
        ' set below is the value kept when nothing changed.
        Const THIS_METHOD_NAME As String = "setExeWork"
        log(clsSysMst.logLevel.logDBG, THIS_METHOD_NAME, "画面情報をメモリに退避 START")

        setExeWork = False  '初期化

        Try
            With datMainMngInfo
                ' Each block compares first and assigns only on a difference, so the return value
                ' tells whether the operator edited the upper panel.
                If Not .DATE1.Equals(dte011PRINELIN010F030.DateValue) Then
                    .DATE1 = dte011PRINELIN010F030.DateValue
                    setExeWork = True
                End If
                If Not .DATE2.Equals(dte020PRINELIN010F030.DateValue) Then
                    .DATE2 = dte020PRINELIN010F030.DateValue
                    setExeWork = True
                End If
                If Not .FIRSTRECEIVING_DT.Equals(dte025PRINELIN010F030.DateValue) Then
                    .FIRSTRECEIVING_DT = dte025PRINELIN010F030.DateValue
                    setExeWork = True
                End If
                If Not .LASTRECEIVING_DT.Equals(dte033PRINELIN010F030.DateValue) Then
                    .LASTRECEIVING_DT = dte033PRINELIN010F030.DateValue
                    setExeWork = True
                End If
                If Not .MNGSTATUS_CD = cmb027PRINELIN010F030.Text Then
                    .MNGSTATUS_CD = cmb027PRINELIN010F030.Text
                    setExeWork = True
                End If
                If Not .KEEPLCT_CD = cmb035PRINELIN010F030.Text Then
                    .KEEPLCT_CD = cmb035PRINELIN010F030.Text
                    setExeWork = True
                End If
                If Not .MNGITEMCMB1 = cmb013PRINELIN010F030.Text Then
                    .MNGITEMCMB1 = cmb013PRINELIN010F030.Text
                    setExeWork = True
                End If
                If Not .MNGITEMCMB2 = cmb017PRINELIN010F030.Text Then
                    .MNGITEMCMB2 = cmb017PRINELIN010F030.Text
                    setExeWork = True
                End If
                If Not .DOCTOR_CD = cmb038PRINELIN010F030.Text Then
                    .DOCTOR_CD = cmb038PRINELIN010F030.Text
                    setExeWork = True
                End If
                If Not .RECIPIENT_CD = cmb042PRINELIN010F030.Text Then
                    .RECIPIENT_CD = cmb042PRINELIN010F030.Text
                    setExeWork = True
                End If
                If Not .MNGITEMTEXT1 = txt022PRINELIN010F030.Text Then
                    .MNGITEMTEXT1 = txt022PRINELIN010F030.Text
                    setExeWork = True
                End If
                If Not .MNGITEMTEXT2 = txt030PRINELIN010F030.Text Then
                    .MNGITEMTEXT2 = txt030PRINELIN010F030.Text
                    setExeWork = True
                End If
                ' A checkbox maps to -1 when checked and 0 when clear. The string is compared with
                ' the stored value by implicit conversion and stored through CInt. For example, a
                ' checked box gives "-1" and stores -1, which repaint turns back into Checked =
                ' True because any nonzero value is True.
                If Not .MNGITEMCHK1 = (IIf(chk015PRINELIN010F030.Checked, CStr(-1), CStr(0))) Then
                    .MNGITEMCHK1 = CInt((IIf(chk015PRINELIN010F030.Checked, CStr(-1), CStr(0))))
                    setExeWork = True
                End If
                If Not .MNGITEMCHK2 = (IIf(chk023PRINELIN010F030.Checked, CStr(-1), CStr(0))) Then
                    .MNGITEMCHK2 = CInt((IIf(chk023PRINELIN010F030.Checked, CStr(-1), CStr(0))))
                    setExeWork = True
                End If
                If Not .MNGITEMCHK3 = (IIf(chk031PRINELIN010F030.Checked, CStr(-1), CStr(0))) Then
                    .MNGITEMCHK3 = CInt((IIf(chk031PRINELIN010F030.Checked, CStr(-1), CStr(0))))
                    setExeWork = True
                End If
                If Not .MNGITEMCHK4 = (IIf(chk040PRINELIN010F030.Checked, CStr(-1), CStr(0))) Then
                    .MNGITEMCHK4 = CInt((IIf(chk040PRINELIN010F030.Checked, CStr(-1), CStr(0))))
                    setExeWork = True
                End If
                If Not .REMARKS = txt045PRINELIN010F030.Text Then
                    .REMARKS = txt045PRINELIN010F030.Text
                    setExeWork = True
                End If
            End With

            '画面情報（分冊登録情報）をクラス変数に設定
            With datBunMngInfo
                ' The destination fields are copied without change tracking, because the lower
                ' panel always describes a new volume.
                .DATE1 = dte050PRINELIN010F030.DateValue
                .DATE2 = dte059PRINELIN010F030.DateValue
                .FIRSTRECEIVING_DT = dte064PRINELIN010F030.DateValue
                .LASTRECEIVING_DT = dte072PRINELIN010F030.DateValue
                .MNGSTATUS_CD = cmb066PRINELIN010F030.Text
                .KEEPLCT_CD = cmb074PRINELIN010F030.Text
                .MNGITEMCMB1 = cmb052PRINELIN010F030.Text
                .MNGITEMCMB2 = cmb056PRINELIN010F030.Text
                .DOCTOR_CD = cmb077PRINELIN010F030.Text
                .RECIPIENT_CD = cmb081PRINELIN010F030.Text
                .MNGITEMTEXT1 = txt061PRINELIN010F030.Text
                .MNGITEMTEXT2 = txt069PRINELIN010F030.Text
                .MNGITEMCHK1 = CInt((IIf(chk054PRINELIN010F030.Checked, CStr(-1), CStr(0))))
                .MNGITEMCHK2 = CInt((IIf(chk062PRINELIN010F030.Checked, CStr(-1), CStr(0))))
                .MNGITEMCHK3 = CInt((IIf(chk070PRINELIN010F030.Checked, CStr(-1), CStr(0))))
                .MNGITEMCHK4 = CInt((IIf(chk079PRINELIN010F030.Checked, CStr(-1), CStr(0))))
                .REMARKS = txt084PRINELIN010F030.Text
                ' If VOLUMEKEY is empty, it falls back to this record's SERIAL_NO. Because
                ' datBunMngInfo starts as a copy of the source, an unsplit source gives its own
                ' serial number as the key. A key that is already set is kept.
                .VOLUMEKEY = CStr(IIf(String.IsNullOrEmpty(.VOLUMEKEY), .SERIAL_NO, .VOLUMEKEY))
            End With

        Catch ex As Exception
            Throw

        End Try

    End Function

    ''' <summary>
    '''  コンボボックスの表示値をセット
    ''' </summary>
    ''' <param name="Combo">コンボボックスコントロール</param>
    ''' <param name="pValue">表示値</param>
    ''' <remarks></remarks>
    Private Sub setComboValue(ByRef Combo As XCM.BT_MultiComboBox, pValue As String)
        ' Sets SelectedValue, FirstValue and Text to the same string so the combo's selection, its
        ' display and its search starting value agree.
        Const THIS_METHOD_NAME As String = "setComboValue"
        log(clsSysMst.logLevel.logDBG, THIS_METHOD_NAME, "コンボボックスセット START")

        Try
            ' Nothing is turned into an empty string, so callers such as repaint can pass Nothing
            ' to clear a combo.
            If pValue Is Nothing Then
                pValue = ""
            End If

            Combo.SelectedValue = pValue
            Combo.FirstValue = pValue   '検索用に初期値を設定しておく
            Combo.Text = pValue

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    '''   職員F1キークリック
    ''' </summary>
    Public Overrides Function StaffFormProc() As Boolean
        ' Opens the staff dialog for the focused combo, passing its name, linked control and
        ' doctor flag. A DirectCast failure, when the focus is not on a BT_MultiComboBox, is
        ' caught and goes to ErrorProc, and the function then returns its default False.
        Const THIS_METHOD_NAME As String = "StaffFormProc"
        log(clsSysMst.logLevel.logNML, THIS_METHOD_NAME, "職員F1キークリック START")

        Dim fXSP030F010 As XSP.XSP030F010

        Try
            ' フォーム表示
            fXSP030F010 = New XSP.XSP030F010( _
                            DirectCast(ActiveControl, XCM.BT_MultiComboBox).Name, _
                            DirectCast(ActiveControl, XCM.BT_MultiComboBox).LinkControl, _
                            XSP.XSP030F010.Enum_ExeMode.Dialog, _
                            DirectCast(ActiveControl, XCM.BT_MultiComboBox).DoctorFlg)
            nextForm(fXSP030F010)

            Return MyBase.StaffFormProc()
        Catch exERR As Exception
            ErrorProc(exERR, True)
        End Try

    End Function

    ''' <summary>
    '''  F12キークリック
    ''' </summary>
    Public Overrides Function F12KeyProc() As Boolean
        ' Runs the base form's menu button handler. On an exception, ErrorProc handles it and the
        ' function returns False.
        Const THIS_METHOD_NAME As String = "F12KeyProc"

        log(clsSysMst.logLevel.logNML, THIS_METHOD_NAME, "F12キークリック START")

        Try
            ' F12（メニュー）押下時、全日付型コンポーネントのValidateを行った設定するように修正
            Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
            Call btn007PRINELIN000F010_Click(Me, New System.EventArgs)
            Return True

        Catch exERR As Exception
            ErrorProc(exERR, True)
        End Try

    End Function

    ''' <summary>
    ''' F7キークリック処理
    ''' </summary>
    ''' <returns>処理結果</returns>
    ''' <remarks></remarks>
    Public Overrides Function F7KeyProc() As Boolean
        ' Moving focus to the print button first makes the control being left go through its usual
        ' focus-change handling before printing.
        Const THIS_METHOD_NAME As String = "F7KeyProc"
        log(clsSysMst.logLevel.logNML, THIS_METHOD_NAME, "F7キークリック START")

        Try
            '# ボタン押下時フォーカス設定
            btn006PRINELIN000F010.Focus()
            '# フォーカスが設定された場合実行
            If Not btn006PRINELIN000F010.Focused Then
                '   フォーカスが設定されない場合も「F7キークリック処理」の正常終了を設定
                Return True
            End If
            '印刷ボタンクリック
            btn006PRINELIN000F010_Click(Me, New System.EventArgs)
            Return True

        Catch exERR As Exception
            ErrorProc(exERR, True)
        End Try
    End Function

    ''' <summary>
    ''' 画面描画
    ''' </summary>
    Public Overrides Sub repaint()
        Const THIS_METHOD_NAME As String = "repaint"
        log(clsSysMst.logLevel.logDBG, THIS_METHOD_NAME, "画面描画 START")

        ' Layout is suspended while many controls change, and the Finally block always resumes it,
        ' even when an exception is rethrown.
        Me.SuspendLayout()

        Dim i As Integer = 0
        Dim sVolumeKeyList As String = ""
        Try
            '分冊元の情報
            datMainMngInfo = getMngItem()
            ' The destination starts as a copy of the source, so fields that are not on screen
            ' (such as SERIAL_NO and VOLUMEKEY) carry over to the new volume.
            datBunMngInfo = datMainMngInfo.copy

            ' All screen filling depends on mFrm. When it is Nothing, only the two records are
            ' loaded and the controls keep their current state.
            If Not mFrm Is Nothing Then
                If Not datPRINELIN_BASICINFO Is Nothing Then
                    With datPRINELIN_BASICINFO
                        btn002PRINELIN010F030.Text = .PATIENT_NO
                        lbl003PRINELIN010F030.Text = .PATIENT_NM
                    End With
                Else
                    btn002PRINELIN010F030.Text = ""
                    lbl003PRINELIN010F030.Text = ""
                End If
                If Not datMainMngInfo Is Nothing Then
                    With datMainMngInfo
                        lbl004PRINELIN010F030.Text = .MNGITEM_NM
                        ' When the division-1 text flag is "code" or "not used", the code is
                        ' shown; otherwise the name is shown. Division 2 below follows the same
                        ' rule.
                        If cliLTI_MNGINFO.DIV1TEXT_FLG = CStr(XSP.datLTI_MNGINFO.Enum_FLG.コード) Or _
                                       cliLTI_MNGINFO.DIV1TEXT_FLG = CStr(XSP.datLTI_MNGINFO.Enum_FLG.使用しない) Then
                            lbl005PRINELIN010F030.Text = .DIV1_CD
                        Else
                            lbl005PRINELIN010F030.Text = .DIV1_NM
                        End If
                        If cliLTI_MNGINFO.DIV2TEXT_FLG = CStr(XSP.datLTI_MNGINFO.Enum_FLG.コード) Or _
                                       cliLTI_MNGINFO.DIV2TEXT_FLG = CStr(XSP.datLTI_MNGINFO.Enum_FLG.使用しない) Then
                            lbl006PRINELIN010F030.Text = .DIV2_CD
                        Else
                            lbl006PRINELIN010F030.Text = .DIV2_NM
                        End If
                        lbl007PRINELIN010F030.Text = .BYOREKI_NO
                    End With
                Else
                    lbl004PRINELIN010F030.Text = ""
                    lbl005PRINELIN010F030.Text = ""
                    lbl006PRINELIN010F030.Text = ""
                    lbl007PRINELIN010F030.Text = ""
                End If
                ' The number of existing volumes decides the header. With 0, the volume labels are
                ' hidden. With 1, no branch runs and the labels keep their designed state. With
                ' more than 1, a chain of names is built.
                i = getBunsatuCnt()
                Select Case i
                    Case 0
                        lbl086PRINELIN010F030.Visible = False
                        lbl085PRINELIN010F030.Visible = False
                        lbl008PRINELIN010F030.Text = "（" & clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.MNGITEM_NM) & "）分冊元情報"
                    Case Is > 1  '｢管理項目の名称｣を取得
                        lbl086PRINELIN010F030.Text = "＋"
                        sVolumeKeyList = clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.MNGITEM_NM)
                        ' Index 0 adds nothing, and indexes 1 to 9 each add "＋" and the NUMBER
                        ' setting. For example, i = 3 gives MNGITEM_NM＋NUMBER. At index 10,
                        ' reached only when i is 12 or more, "…" is added and the loop stops, so
                        ' at most nine NUMBER terms appear.
                        For ix As Integer = 0 To (i - 2)
                            Select Case ix
                                Case 0
                                Case 10
                                    sVolumeKeyList = sVolumeKeyList & "…"
                                    Exit For
                                Case Else
                                    sVolumeKeyList = sVolumeKeyList & "＋" & clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.NUMBER)
                            End Select

                        Next
                        lbl085PRINELIN010F030.Text = sVolumeKeyList
                        lbl008PRINELIN010F030.Text = "（" & clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.NUMBER) & "）分冊元情報"
                End Select
                '「（分冊先）登録物件情報」
                lbl047PRINELIN010F030.Text = "（" + clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.NUMBER) + "）" + lbl047PRINELIN010F030.Text

                '画面設定
                With datMainMngInfo
                    dte011PRINELIN010F030.DateValue = .DATE1
                    dte020PRINELIN010F030.DateValue = .DATE2
                    dte025PRINELIN010F030.DateValue = .FIRSTRECEIVING_DT
                    dte033PRINELIN010F030.DateValue = .LASTRECEIVING_DT
                    setComboValue(cmb027PRINELIN010F030, .MNGSTATUS_CD)
                    setComboValue(cmb035PRINELIN010F030, .KEEPLCT_CD)
                    setComboValue(cmb013PRINELIN010F030, .MNGITEMCMB1)
                    setComboValue(cmb017PRINELIN010F030, .MNGITEMCMB2)
                    setComboValue(cmb038PRINELIN010F030, .DOCTOR_CD)
                    setComboValue(cmb042PRINELIN010F030, .RECIPIENT_CD)
                    txt022PRINELIN010F030.Text = .MNGITEMTEXT1
                    txt030PRINELIN010F030.Text = .MNGITEMTEXT2
                    ' Checked accepts the stored integer, and any nonzero value such as -1 ticks
                    ' the box.
                    chk015PRINELIN010F030.Checked = .MNGITEMCHK1
                    chk023PRINELIN010F030.Checked = .MNGITEMCHK2
                    chk031PRINELIN010F030.Checked = .MNGITEMCHK3
                    chk040PRINELIN010F030.Checked = .MNGITEMCHK4
                    txt045PRINELIN010F030.Text = .REMARKS

                    ' サマリークラス変数への値設定（管理状態が画面表示用として必要）
                    Shown_Status_Data = cliLTM_MNGITEMMNGSTATUS.getMngStatusOneRec(.MNGITEM_CD, .MNGSTATUS_CD)

                End With

                '分冊先の登録情報
                With datBunMngInfo
                    dte050PRINELIN010F030.DateValue = Nothing
                    dte059PRINELIN010F030.DateValue = Nothing
                    ' The destination's first receiving date defaults to today in yyyy/MM/dd form,
                    ' and its other dates are cleared.
                    dte064PRINELIN010F030.DateValue = Now.ToString("yyyy/MM/dd")
                    dte072PRINELIN010F030.DateValue = Nothing
                    '管理状態と保管場所の初期値は「使用中」、「保管中」をセット。空白はダメ
                    cmb066PRINELIN010F030.SelectedIndex = cliCom.getIndexFromDataTable(DirectCast(cmb066PRINELIN010F030.DataSource, System.Data.DataTable), CST_FIXED_CD1, "1")
                    cmb074PRINELIN010F030.SelectedIndex = cliCom.getIndexFromDataTable(DirectCast(cmb074PRINELIN010F030.DataSource, System.Data.DataTable), CST_FIXED_CD1, "1")
                    setComboValue(cmb066PRINELIN010F030, cmb066PRINELIN010F030.Text)
                    setComboValue(cmb074PRINELIN010F030, cmb074PRINELIN010F030.Text)
                    setComboValue(cmb052PRINELIN010F030, Nothing)
                    setComboValue(cmb056PRINELIN010F030, Nothing)
                    setComboValue(cmb077PRINELIN010F030, Nothing)
                    ' The recipient defaults to the logged-in user, and the other destination
                    ' combos are cleared.
                    setComboValue(cmb081PRINELIN010F030, clsSysMst.getLoginId)
                    txt061PRINELIN010F030.Text = Nothing
                    txt069PRINELIN010F030.Text = Nothing
                    chk054PRINELIN010F030.Checked = False
                    chk062PRINELIN010F030.Checked = False
                    chk070PRINELIN010F030.Checked = False
                    chk079PRINELIN010F030.Checked = False
                    txt084PRINELIN010F030.Text = Nothing
                End With

                setControlState(False)

                ' This must come after the combos are filled, because the required colours are
                ' worked out from their current text.
                setRequiredControl()

            End If

        Catch ex As Exception
            Throw
        Finally
            Me.ResumeLayout()

            sVolumeKeyList = Nothing
            i = 0

        End Try

    End Sub

    ''' <summary>
    '''   必須項目設定
    ''' </summary>
    Private Sub setRequiredControl()
        Const THIS_METHOD_NAME As String = "setRequiredControl"
        log(clsSysMst.logLevel.logDBG, THIS_METHOD_NAME, "（更新）必須コントロール項目設定")

        '必須コントロールの設定
        Try
            '第一受領日
            If ChkRequiredReceivingDt(cliLTI_MNGINFO.MNGITEM_CD, cmb027PRINELIN010F030.Text) Then
                lbl024PRINELIN010F030.ForeColor = CST_HISSU_COLOR
            Else
                lbl024PRINELIN010F030.ForeColor = CST_DEFAULT_COLOR
            End If

            '受領日
            If ChkRequiredReceivingDt(cliLTI_MNGINFO.MNGITEM_CD, cmb066PRINELIN010F030.Text) Then
                lbl063PRINELIN010F030.ForeColor = CST_HISSU_COLOR
            Else
                lbl063PRINELIN010F030.ForeColor = CST_DEFAULT_COLOR
            End If
        Catch ex As Exception
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' 第1受領日の必須チェック
    ''' </summary>
    ''' <param name="pMngItem">管理項目CD</param>
    ''' <param name="pMngStatus">管理状態CD</param>
    ''' <returns>True：必須項目</returns>
    ''' <remarks></remarks>
    Private Function ChkRequiredReceivingDt(ByVal pMngItem As String, ByVal pMngStatus As String) As Boolean
        Const THIS_METHOD_NAME As String = "ChkRequiredReceivingDt"
        log(clsSysMst.logLevel.logDBG, THIS_METHOD_NAME, "受領日の必須項目チェック")
        '戻り値初期化
        ChkRequiredReceivingDt = False
        'ローカル変数定義
        Dim objMngStatus As XSP.datLTM_MNGITEMMNGSTATUS_Kbn = Nothing

        Try
            ' The receiving date is required when a status record exists and either FIXED_CD2 is
            ' not "1" or FIXED_CD1 is "2". For example, FIXED_CD2 "1" with FIXED_CD1 "2" gives
            ' True, while "1" with "1" gives False.
            objMngStatus = cliLTM_MNGITEMMNGSTATUS.getMngStatusOneRec(pMngItem, pMngStatus)
            ' In VB, a string equals Nothing when it is empty, so both a missing and an empty
            ' MNGITEM_CD count as "no record" and the result stays False.
            If Not objMngStatus.MNGITEM_CD = Nothing Then    '画面条件コードが存在する場合
                If objMngStatus.FIXED_CD2 <> "1" OrElse objMngStatus.FIXED_CD1 = "2" Then
                    ChkRequiredReceivingDt = True
                End If
            End If

        Catch ex As Exception
            Throw

        End Try

    End Function

    '''<summary>
    ''' 初回受領日と最終受領日の日付比較
    '''</summary>
    '''<param name="pFirstDT">初回受領日日付</param>
    '''<param name="pLastDT">最終受領日日付</param>
    '''<returns></returns>
    '''<remarks></remarks>
    Private Function CmpReceivingDt(ByVal pFirstDT As String, ByVal pLastDT As String) As Integer
        Const THIS_METHOD_NAME As String = "CmpReceivingDt"
        log(clsSysMst.logLevel.logDBG, THIS_METHOD_NAME, "初回受領日と最終受領日の日付比較")
        'ローカル変数定義
        Dim dateFirst As DateTime = Nothing
        Dim dateLast As DateTime = Nothing
        Try
            '日付の有効性チェック
            If String.IsNullOrEmpty(pFirstDT) OrElse String.IsNullOrEmpty(pLastDT) Then      '比較データ設定なし
                CmpReceivingDt = ENUM_COMPARE.NA    '比較不能
            Else    '比較データ設定あり
                ' Parsing uses the current culture. Text that cannot be parsed raises
                ' FormatException, which is rethrown to the caller.
                dateFirst = DateTime.Parse(pFirstDT)
                dateLast = DateTime.Parse(pLastDT)
                ' The result is the sign from DateTime.Compare: negative when the first date is
                ' earlier, 0 when they are the same, positive when it is later.
                CmpReceivingDt = DateTime.Compare(dateFirst, dateLast)
            End If

        Catch ex As Exception
            Throw

        End Try

    End Function

#Region "フォーム間のデータ授受処理"
    ''' <summary>
    '''   クラス変数に格納された様々なデータから必要なデータを取り出して処理させる。
    '''   分冊イベント処理での使い方は、複数売りレス発生時に判定する。
    '''   取り出すデータは、オペレータのOK/Cancel、他、引渡し元に戻す情報を作成する。
    ''' </summary>
    Public Overrides Sub rcvData(ByVal ret As XCM.frmBase.Enum_FormReturn, de As DictionaryEntry)
        Const THIS_METHOD_NAME As String = "rcvData"
        log(clsSysMst.logLevel.logDBG, THIS_METHOD_NAME, "画面遷移から戻ってきたときの処理 START")

        Dim oClsPRINELIN010 As clsPRINELIN010 = Nothing
        Dim oClsPRINELIN010Flg As clsPRINELIN010_FLG = Nothing

        Try
            '子フォーム表示
            With de
                ' Only a return from the XSP070F010 child is handled. After retStrExeFlg becomes
                ' OK, later returns cannot overwrite it, so one OK over several child visits stays
                ' OK.
                If .Key = CST_SHOW_XSP070F010 Then
                    If retStrExeFlg <> XCM.frmBase.Enum_FormReturn.OK Then  '叩き台の値を継続以外の時に上書き
                        retStrExeFlg = ret
                    End If
                    If Not .Value Is Nothing AndAlso TypeOf (.Value) Is XSP.clsXSP000F030 Then
                        ' When the child ran in update mode, a flag record with pExeFlg "0" is
                        ' appended to retArData, holding a record that carries the child's patient
                        ' number.
                        If DirectCast(.Value, XSP.clsXSP000F030).pExeMode = CStr(XSP.clsXSP000F030.Enum_ExeMode.eUpdate) Then
                            oClsPRINELIN010 = New clsPRINELIN010
                            oClsPRINELIN010Flg = New clsPRINELIN010_FLG
                            oClsPRINELIN010.PATIENT_NO = DirectCast(.Value, XSP.clsXSP000F030).pPatientNo
                            oClsPRINELIN010Flg.pExeFlg = CStr(0)
                            ' Copies are added to the lists so the local objects can be disposed
                            ' in Finally without affecting what the caller receives.
                            oClsPRINELIN010Flg.pArMngItem.Add(oClsPRINELIN010.Copy)
                            retArData.Add(oClsPRINELIN010Flg.Copy)

                        End If
                    End If
                End If

                Select Case .Key
                    Case CST_SHOW_XSP070F010
                        ' The child form is disposed and released on every return from it,
                        ' whatever its result.
                        If Not fXSP070F010 Is Nothing Then
                            fXSP070F010.Dispose()
                            fXSP070F010 = Nothing
                        End If
                        ' The screen closes only when an update-mode result was recorded above.
                        ' Other returns leave it open for further edits.
                        If Not oClsPRINELIN010 Is Nothing Then
                            Me.Close()
                        End If
                End Select

            End With

        Catch ex As Exception
            Throw

        Finally
            If Not oClsPRINELIN010 Is Nothing Then oClsPRINELIN010.Dispose()
            If Not oClsPRINELIN010Flg Is Nothing Then oClsPRINELIN010Flg.Dispose()
            oClsPRINELIN010 = Nothing
            oClsPRINELIN010Flg = Nothing

        End Try

    End Sub

#End Region

End Class

Option Strict Off
Option Explicit On

Imports XCM
Imports XSP
Imports XSP.clsGridSort

Partial Public Class PRINELIN010F010
    Inherits PRINELIN000F010

#Region "フォームイベント"

    ''' <summary>
    ''' フォームが開いた後のイベント
    ''' </summary>
    Private Sub PRINELIN010F010_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        log(clsSysMst.logLevel.logNML, "PRINELIN010F010_Shown", "フォームが開いたイベント")
        Try
            ' This check runs before anything is restored. If no managed-item master exists, the
            ' user is shown E0009 and the form closes without loading last values or initialising
            ' tabs.
            If pMngItmNone = True Then
                '管理物が無い場合は、管理物マスタの登録を促して閉じる
                showMsg("E0009", New String() {"管理物マスタ", "管理物マスタの登録", Nothing})
                ' The form is already visible during Shown, so closeForm closes it directly here.
                ' Exit Sub stops the rest of Shown from running on a closing form.
                closeForm()
                Exit Sub
            End If
            ' Without the exclusive start status, the method stops before pbLoadLastValue is set.
            ' FormClosing then neither saves last values nor column layouts, and it skips
            ' delStartStatus.
            If Not pbExclusive Then
                Exit Sub
            End If

            '前回値の復元
            LoadLastValue(LastValueCtl, Nothing)
            ' The flag is set only after LoadLastValue succeeds. FormClosing saves last values and
            ' grid layouts only when it is True, so a form that never restored them never
            ' overwrites them.
            pbLoadLastValue = True

            '各タブの初期表示
            initScreen()

            '起動時の処理（タブ）
            Select Case pProcess
                Case ENUM_PROCESS.eLending
                    tab001PRINELIN010F010.SelectedTab = tpg077PRINELIN010F010
                Case ENUM_PROCESS.eReturn
                    tab001PRINELIN010F010.SelectedTab = tpg159PRINELIN010F010
                Case ENUM_PROCESS.eUpdate
                    tab001PRINELIN010F010.SelectedTab = tpg201PRINELIN010F010
            End Select
            ' The handler is called directly so that the selected tab's control styles and input
            ' focus are applied even when no tab change event occurs. This happens with eNone,
            ' which keeps the designer's tab.
            tab001PRINELIN010F010_SelectedIndexChanged(tab001PRINELIN010F010, EventArgs.Empty)

            '検索結果から開いた場合は、検索結果を表示
            If piSearch_No > 0 Then
                Select Case pProcess
                    Case ENUM_PROCESS.eLending
                        setLendData(getLend(clsPRINELIN010F020.Enum_SelType.SearchSelect), True)
                    Case ENUM_PROCESS.eReturn
                        setBackData(getBack(clsPRINELIN010F020.Enum_SelType.SearchSelect), True)
                    Case ENUM_PROCESS.eUpdate
                        setUpdData(getUpd(clsPRINELIN010F020.Enum_SelType.SearchSelect), True)
                End Select
            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 各タブの初期表示（管理物の既定値、入力欄と一覧のボタンの状態）
    ''' </summary>
    Private Sub initScreen()
        '管理物の既定値（管理物マスタの固定コード１が 1 のもの）
        For Each c As ComboBox In New ComboBox() {cmb006PRINELIN010F010, cmb079PRINELIN010F010, cmb204PRINELIN010F010, cmb403PRINELIN010F010}
            ' The default index is applied only when it lies inside the combo's item list. A
            ' negative default or a shorter list leaves that combo as it is.
            If piDef_MngItemIndex >= 0 AndAlso piDef_MngItemIndex < c.Items.Count Then
                c.SelectedIndex = piDef_MngItemIndex
            End If
        Next
        ' This runs after the default loop, so an item code passed for an update overrides the
        ' default on cmb204.
        If pProcess = ENUM_PROCESS.eUpdate AndAlso Not String.IsNullOrEmpty(pstrMngItem_Cd) Then
            cliCom.setComboValue(cmb204PRINELIN010F010, pstrMngItem_Cd)
        End If
        setAddMeisaiItemControls()
        For Each c As ComboBox In New ComboBox() {cmb036PRINELIN010F010, cmb235PRINELIN010F010, cmb242PRINELIN010F010, cmb442PRINELIN010F010, _
                                                  cmb106PRINELIN010F010, cmb109PRINELIN010F010, cmb112PRINELIN010F010, cmb115PRINELIN010F010, _
                                                  cmb126PRINELIN010F010, cmb129PRINELIN010F010, cmb182PRINELIN010F010, _
                                                  cmb299PRINELIN010F010, cmb302PRINELIN010F010, cmb305PRINELIN010F010, cmb308PRINELIN010F010, _
                                                  cmb319PRINELIN010F010, cmb322PRINELIN010F010}
            ' Each listed combo loses its selection, its text and any linked name display, as done
            ' in clearCombo.
            clearCombo(c)
        Next
        ' Date.MinValue serves as the empty date. calcEexpectBack_DT treats the same value as no
        ' start date.
        dte120PRINELIN010F010.DateValue = Date.MinValue
        dte311PRINELIN010F010.DateValue = Date.MinValue
        ' cmb403 is usable only while chk402 is ticked.
        cmb403PRINELIN010F010.Enabled = chk402PRINELIN010F010.Checked
        ' If none of the three lend search-kind radios is ticked, the first is ticked. Checking it
        ' raises rdoSearchKind_CheckedChanged, which clears msk090 and sets its mask mode to
        ' ePatternInputB.
        If Not rdo089PRINELIN010F010.Checked AndAlso Not rdo391PRINELIN010F010.Checked AndAlso Not rdo394PRINELIN010F010.Checked Then
            rdo089PRINELIN010F010.Checked = True
        End If
        ' The update tab gets the same fallback. rdo206 is ticked and its handler sets msk207 to
        ' ePatternInputB.
        If Not rdo206PRINELIN010F010.Checked AndAlso Not rdo393PRINELIN010F010.Checked AndAlso Not rdo396PRINELIN010F010.Checked Then
            rdo206PRINELIN010F010.Checked = True
        End If
        ' All six tabs are restyled here, not just the visible one, so each tab is in a consistent
        ' state before the first switch.
        setRcvRequiredControl()
        setControlStyleAddMeisai()
        setControlStyleLend()
        setControlStyleBack()
        setControlStyleUpd()
        setControlStyleLendUpd()
        setControlStyleRcv()
    End Sub

    ''' <summary>
    ''' コンボの選択を外し、連動表示（名称）も空にします。
    ''' </summary>
    Private Sub clearCombo(ByVal c As ComboBox)
        ' Both the index and the text are reset, because a combo can keep typed text even with no
        ' item selected.
        c.SelectedIndex = -1
        c.Text = ""
        ' For a BT_MultiComboBox that names a LinkControl, every control with that name anywhere
        ' in the form is blanked, nested ones included, because Find searches with
        ' searchAllChildren True.
        If TypeOf c Is XCM.BT_MultiComboBox AndAlso Not String.IsNullOrEmpty(CType(c, XCM.BT_MultiComboBox).LinkControl) Then
            For Each lnk As Control In Me.Controls.Find(CType(c, XCM.BT_MultiComboBox).LinkControl, True)
                lnk.Text = ""
            Next
        End If
    End Sub

    ''' <summary>
    ''' フォームを閉じる時のイベント
    ''' </summary>
    Private Sub PRINELIN010F010_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        log(clsSysMst.logLevel.logNML, "PRINELIN010F010_FormClosing", "フォームを閉じる時のイベント START")
        ' There are two Try levels. The inner Finally returns to the calling form even when saving
        ' fails, and the outer Catch handles errors raised by that return or by the inner
        ' ErrorProc.
        Try
            Try
                ' Only forms that restored their last values in Shown save them back. The same
                ' flag also controls whether the column layouts are saved.
                If pbLoadLastValue Then
                    SaveLastValue(LastValueCtl, Nothing)
                    '表示項目情報の更新
                    cliXTM_ITMSEL_LIST.exeUpdDispClm(_userID, Me.Name, dgv063PRINELIN010F010.Name, dgv063PRINELIN010F010, NotSetClm_AddMeisai)
                    cliXTM_ITMSEL_LIST.exeUpdDispClm(_userID, Me.Name, dgv386PRINELIN010F010.Name, dgv386PRINELIN010F010, NotSetClm_Mng)
                    cliXTM_ITMSEL_LIST.exeUpdDispClm(_userID, Me.Name, dgv104PRINELIN010F010.Name, dgv104PRINELIN010F010, NotSetClm_Lend)
                    cliXTM_ITMSEL_LIST.exeUpdDispClm(_userID, Me.Name, dgv220PRINELIN010F010.Name, dgv220PRINELIN010F010, NotSetClm_Upd)
                    cliXTM_ITMSEL_LIST.exeUpdDispClm(_userID, Me.Name, dgv420PRINELIN010F010.Name, dgv420PRINELIN010F010, NotSetClm_Rcv)
                End If
                ' delStartStatus runs only when this form holds the exclusive start status, which
                ' is the same flag that let Shown initialise the form.
                If pbExclusive Then
                    delStartStatus()
                End If
            Catch ex As Exception
                ErrorProc(ex, True)
            Finally
                '検索結果から開いた場合は呼出し元へ戻る
                If piSearch_No > 0 AndAlso TypeOf Owner Is XCM.frmBase Then
                    CType(Owner, XCM.frmBase).backForm(False)
                End If
            End Try
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 終了ボタン
    ''' </summary>
    Private Sub btn007PRINELIN000F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn007PRINELIN000F010.Click
        log(clsSysMst.logLevel.logNML, "btn007PRINELIN000F010_Click", "終了ボタンクリックイベント")
        Try
            ' Turning off AutoValidate stops Close from validating the focused control, so an
            ' invalid entry cannot keep the form open. F12KeyProc does the same.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            closeForm()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' フォームを閉じる
    ''' </summary>
    Private Sub closeForm()
        log(clsSysMst.logLevel.logDBG, "closeForm", "フォームを閉じる")
        Try
            ' While the handle exists but the form is not yet visible, Close is posted through
            ' BeginInvoke. It then runs from the message loop after the current call returns, not
            ' in the middle of loading.
            If Me.IsHandleCreated AndAlso Me.Visible = False Then
                'ロード中は表示後に閉じる
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Else
                Me.Close()
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' タブ切替
    ''' </summary>
    Private Sub tab001PRINELIN010F010_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tab001PRINELIN010F010.SelectedIndexChanged
        log(clsSysMst.logLevel.logDBG, "tab001PRINELIN010F010_SelectedIndexChanged", "タブ切替")
        Try
            ' Select Case True runs the first Case whose reference test holds. Each tab restyles
            ' its controls and focuses its number field, which is the same field EnterProc
            ' recognises for searching.
            Select Case True
                Case tab001PRINELIN010F010.SelectedTab Is tpg002PRINELIN010F010
                    setControlStyleAddMeisai()
                    msk058PRINELIN010F010.Focus()
                Case tab001PRINELIN010F010.SelectedTab Is tpg077PRINELIN010F010
                    setControlStyleLend()
                    msk090PRINELIN010F010.Focus()
                Case tab001PRINELIN010F010.SelectedTab Is tpg159PRINELIN010F010
                    setControlStyleBack()
                    msk163PRINELIN010F010.Focus()
                Case tab001PRINELIN010F010.SelectedTab Is tpg201PRINELIN010F010
                    setControlStyleUpd()
                    msk207PRINELIN010F010.Focus()
                Case tab001PRINELIN010F010.SelectedTab Is tpg278PRINELIN010F010
                    setControlStyleLendUpd()
                    msk282PRINELIN010F010.Focus()
                Case tab001PRINELIN010F010.SelectedTab Is tpg400PRINELIN010F010
                    setControlStyleRcv()
                    msk407PRINELIN010F010.Focus()
            End Select
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

#End Region

#Region "ファンクションキー"

    ''' <summary>
    ''' Ｆ７：表示中のタブの処理（登録・貸出・返却・更新・貸出更新・受領）
    ''' </summary>
    Public Overrides Function F7KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F7KeyProc", "Ｆ７キー押下処理")
        Try
            ' F7 clicks the visible tab's action button only when it is enabled, so the enabled
            ' state set by the setControlStyle methods also governs the key. True is returned
            ' whether or not a click happened.
            Select Case True
                Case tab001PRINELIN010F010.SelectedTab Is tpg002PRINELIN010F010
                    If btn060PRINELIN010F010.Enabled Then btn060PRINELIN010F010.PerformClick()
                Case tab001PRINELIN010F010.SelectedTab Is tpg077PRINELIN010F010
                    If btn139PRINELIN010F010.Enabled Then btn139PRINELIN010F010.PerformClick()
                Case tab001PRINELIN010F010.SelectedTab Is tpg159PRINELIN010F010
                    If btn187PRINELIN010F010.Enabled Then btn187PRINELIN010F010.PerformClick()
                Case tab001PRINELIN010F010.SelectedTab Is tpg201PRINELIN010F010
                    If btn265PRINELIN010F010.Enabled Then btn265PRINELIN010F010.PerformClick()
                Case tab001PRINELIN010F010.SelectedTab Is tpg278PRINELIN010F010
                    If btn332PRINELIN010F010.Enabled Then btn332PRINELIN010F010.PerformClick()
                Case tab001PRINELIN010F010.SelectedTab Is tpg400PRINELIN010F010
                    If btn476PRINELIN010F010.Enabled Then btn476PRINELIN010F010.PerformClick()
            End Select
            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Ｆ１２：終了
    ''' </summary>
    Public Overrides Function F12KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F12KeyProc", "Ｆ１２キー押下処理")
        Try
            ' Validation is disabled before closing for the same reason as with the end button.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            closeForm()
            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Enter：番号入力欄では検索
    ''' </summary>
    Public Overrides Function EnterProc() As Boolean
        log(clsSysMst.logLevel.logDBG, "EnterProc", "Enterキー押下処理")
        Try
            Dim ctl As Control = Me.ActiveControl
            ' A form's ActiveControl can itself be a container with its own ActiveControl. The
            ' loop walks down to the innermost focused control so that its name can be matched
            ' below.
            Do While ctl IsNot Nothing AndAlso TypeOf ctl Is ContainerControl AndAlso CType(ctl, ContainerControl).ActiveControl IsNot Nothing
                ctl = CType(ctl, ContainerControl).ActiveControl
            Loop
            If ctl Is Nothing Then Return False
            '番号入力欄は前後の空白（マスクの未入力桁）を除いて検索する
            If TypeOf ctl Is XCM.BT_Mask Then
                ' Trimming writes back into the field, so the search reads, and the user sees, the
                ' value without the spaces the mask leaves in unfilled positions.
                ctl.Text = ctl.Text.Trim
            End If
            ' Controls are matched by name, so only the six number fields start a search and
            ' return True. Every other control returns False.
            Select Case ctl.Name
                Case msk058PRINELIN010F010.Name
                    LoadMnginfoPatient()
                    Return True
                Case msk090PRINELIN010F010.Name
                    srcLend()
                    Return True
                Case msk163PRINELIN010F010.Name
                    srcBack()
                    Return True
                Case msk207PRINELIN010F010.Name
                    srcUpd()
                    Return True
                Case msk282PRINELIN010F010.Name
                    srcLendUpd()
                    Return True
                Case msk407PRINELIN010F010.Name
                    srcRcv()
                    Return True
            End Select
            Return False
        Catch ex As Exception
            Throw
        End Try
    End Function


    ''' <summary>
    ''' 検索欄の種類（患者番号・物番号・伝票番号・バーコード）に合わせて番号入力欄の入力の種類（MaskMode）を切り替えます。
    ''' 患者番号は ID、伝票番号は前ゼロ数字、物番号・バーコードは自由入力。
    ''' </summary>
    Private Sub rdoSearchKind_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles rdo089PRINELIN010F010.CheckedChanged, rdo391PRINELIN010F010.CheckedChanged, rdo394PRINELIN010F010.CheckedChanged, _
                rdo161PRINELIN010F010.CheckedChanged, rdo162PRINELIN010F010.CheckedChanged, rdo392PRINELIN010F010.CheckedChanged, rdo395PRINELIN010F010.CheckedChanged, _
                rdo206PRINELIN010F010.CheckedChanged, rdo393PRINELIN010F010.CheckedChanged, rdo396PRINELIN010F010.CheckedChanged, _
                rdo280PRINELIN010F010.CheckedChanged, rdo281PRINELIN010F010.CheckedChanged, rdo397PRINELIN010F010.CheckedChanged, _
                rdo405PRINELIN010F010.CheckedChanged, rdo406PRINELIN010F010.CheckedChanged, rdo488PRINELIN010F010.CheckedChanged
        Try
            Dim rdo As RadioButton = CType(sender, RadioButton)
            ' Switching a radio raises CheckedChanged on both the one being cleared and the one
            ' being set. Only the newly checked one acts.
            If Not rdo.Checked Then Exit Sub
            Dim msk As XCM.BT_Mask
            ' Each radio group maps to its tab's number field. rdo405, rdo406 and rdo488 fall
            ' through to Case Else and msk407.
            Select Case True
                Case rdo Is rdo089PRINELIN010F010, rdo Is rdo391PRINELIN010F010, rdo Is rdo394PRINELIN010F010 : msk = msk090PRINELIN010F010
                Case rdo Is rdo161PRINELIN010F010, rdo Is rdo162PRINELIN010F010, rdo Is rdo392PRINELIN010F010, rdo Is rdo395PRINELIN010F010 : msk = msk163PRINELIN010F010
                Case rdo Is rdo206PRINELIN010F010, rdo Is rdo393PRINELIN010F010, rdo Is rdo396PRINELIN010F010 : msk = msk207PRINELIN010F010
                Case rdo Is rdo280PRINELIN010F010, rdo Is rdo281PRINELIN010F010, rdo Is rdo397PRINELIN010F010 : msk = msk282PRINELIN010F010
                Case Else : msk = msk407PRINELIN010F010
            End Select
            ' The field is cleared before the mask changes, so text typed under the old input kind
            ' is not kept under the new one. For example, rdo162 clears msk163 and sets
            ' eNumberZero.
            msk.Text = ""
            If rdo Is rdo089PRINELIN010F010 OrElse rdo Is rdo161PRINELIN010F010 OrElse rdo Is rdo206PRINELIN010F010 _
               OrElse rdo Is rdo280PRINELIN010F010 OrElse rdo Is rdo405PRINELIN010F010 Then
                msk.MaskMode = BT_Mask.Enm_MaskMode.ePatternInputB
            ElseIf rdo Is rdo162PRINELIN010F010 OrElse rdo Is rdo281PRINELIN010F010 Then
                msk.MaskMode = BT_Mask.Enm_MaskMode.eNumberZero
            Else
                msk.MaskMode = BT_Mask.Enm_MaskMode.eFree
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

#End Region

#Region "子画面からの戻り"

    ''' <summary>
    ''' 子画面から戻ってきたときの処理
    ''' </summary>
    Public Overrides Sub rcvData(ByVal ret As XCM.frmBase.Enum_FormReturn, ByVal de As DictionaryEntry)
        log(clsSysMst.logLevel.logDBG, "rcvData", "画面遷移から戻ってきたときの処理 START")
        Try
            ' The key is the ID of the child form that returned. Each branch ends by setting that
            ' child's form reference to Nothing, whatever the result.
            Select Case CStr(de.Key)
                Case CST_SHOW_PRINELIN010F020_ID
                    '詳細条件検索：表示中のタブの一覧に追加する
                    If ret = Enum_FormReturn.OK AndAlso TypeOf de.Value Is DataTable Then
                        Dim dt As DataTable = CType(de.Value, DataTable)
                        Select Case True
                            Case tab001PRINELIN010F010.SelectedTab Is tpg077PRINELIN010F010
                                setLendData(dt, False)
                            Case tab001PRINELIN010F010.SelectedTab Is tpg159PRINELIN010F010
                                setBackData(dt, False)
                            Case tab001PRINELIN010F010.SelectedTab Is tpg201PRINELIN010F010
                                setUpdData(dt, False)
                            Case tab001PRINELIN010F010.SelectedTab Is tpg400PRINELIN010F010
                                setRcvData(dt, False)
                        End Select
                    End If
                    frmPRINELIN010F020 = Nothing

                Case CST_SHOW_PRINELIN010F050_ID
                    '分冊元選択：登録された分冊を登録一覧へ
                    If TypeOf de.Value Is ArrayList Then
                        For Each flg As clsPRINELIN010_FLG In CType(de.Value, ArrayList)
                            ' Only entries whose pExeFlg is the string "99" are added. Each of
                            ' their items becomes an entry row marked "分", and the patient's items
                            ' are then reloaded.
                            If flg.pExeFlg = CStr(99) Then
                                For Each itm As clsPRINELIN010 In flg.pArMngItem
                                    addMeisaiRow(itm.PATIENT_NO, itm.MNGITEM_CD, itm.SERIAL_NO, "分")
                                Next
                            End If
                        Next
                        LoadMnginfoPatient(False)
                    End If
                    frmPRINELIN010F050 = Nothing

                Case CST_SHOW_PRINELIN010F060_ID
                    '明細情報：更新・削除された管理物を一覧に反映
                    If TypeOf de.Value Is ArrayList Then
                        For Each flg As clsPRINELIN010_FLG In CType(de.Value, ArrayList)
                            For Each itm As clsPRINELIN010 In flg.pArMngItem
                                ' Rows are removed from the lists for both delete and re-search
                                ' results. Any other flag leaves the rows in place, and the reload
                                ' below refreshes them.
                                Select Case flg.pExeFlg
                                    Case clsPRINELIN010_FLG.PG_EXE_DELETE, clsPRINELIN010_FLG.PG_EXE_SAIKENSAKU
                                        removeMngItemRows(itm.PATIENT_NO, itm.MNGITEM_CD, itm.SERIAL_NO)
                                End Select
                            Next
                        Next
                        LoadMnginfoPatient(False)
                    End If
                    frmPRINELIN010F060 = Nothing

                Case CST_SHOW_PRINELIN010F110_ID
                    '保持項目選択：前回値の設定を読み直す
                    Using db As New XCM.clsDB(clsSysMst.ctlConfigData, False)
                        ' The retained-item settings are read again from the database, because the
                        ' selection form may have changed them.
                        phtMngItemRetValue = getMngItemRetValue(db)
                    End Using
                    frmPRINELIN010F110 = Nothing

                Case CST_SHOW_PRINELIN010F140_ID
                    '入退院・科歴一覧：一括作成
                    If ret = Enum_FormReturn.OK AndAlso TypeOf de.Value Is clsPRINELIN010 Then
                        exeAddMeisaiBulk(CType(de.Value, clsPRINELIN010))
                    End If
                    frmPRINELIN010F140 = Nothing

                Case CST_SHOW_XSP070F010_ID
                    '患者情報：戻された患者番号で表示し直す
                    If TypeOf de.Value Is XSP.clsXSP000F030 Then
                        Dim res As XSP.clsXSP000F030 = CType(de.Value, XSP.clsXSP000F030)
                        ' pExeMode holds the mode as a numeric string, so eUpdate is compared as
                        ' CStr(CInt(...)). The patient is reloaded only when the mode is eUpdate
                        ' and a patient number came back.
                        If res.pExeMode = CStr(CInt(XSP.clsXSP000F030.Enum_ExeMode.eUpdate)) AndAlso Not String.IsNullOrEmpty(res.pPatientNo) Then
                            msk058PRINELIN010F010.Text = res.pPatientNo
                            LoadMnginfoPatient()
                        End If
                    End If
                    frmXSP070F010 = Nothing

                Case CST_SHOW_XSP040F010_ID
                    ' The two remaining child forms return nothing to process, so only their
                    ' references are released.
                    frmXSP040F010 = Nothing

                Case CST_SHOW_BCP020F010_ID
                    frmBCP020F010 = Nothing
            End Select
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

#End Region

#Region "共通処理"

    ''' <summary>
    ''' グリッドのスタイル設定（選択列以外は編集不可）
    ''' </summary>
    Private Sub setGridStyle(ByVal dgv As DataGridView)
        log(clsSysMst.logLevel.logDBG, "setGridStyle", "データグリッドビュースタイル設定")
        Try
            ' The grid stays editable while every non-button column is read-only. The SELECTED
            ' tick is therefore changed only by dgvList_CellContentClick writing to the bound row.
            dgv.ReadOnly = False
            dgv.AutoGenerateColumns = False
            '選択列も編集不可にし、クリックで選択を切り替える（貸出不可・処理済の行は選べない）
            For Each col As DataGridViewColumn In dgv.Columns
                If TypeOf col IsNot DataGridViewButtonColumn AndAlso _
                   TypeOf col IsNot XCM.BT_DataGridView.DataGridViewImageButtonColumn Then
                    col.ReadOnly = True
                End If
                'チェック列の値は数値（-1 / 0）
                If TypeOf col Is DataGridViewCheckBoxColumn Then
                    ' The tick values -1 and 0 are the same ones that isChecked accepts and that
                    ' the click and select-all code write into SELECTED.
                    CType(col, DataGridViewCheckBoxColumn).TrueValue = -1
                    CType(col, DataGridViewCheckBoxColumn).FalseValue = 0
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 選択済件数と全体件数を更新
    ''' </summary>
    ''' <param name="strColumnName">選択列名</param>
    ''' <param name="dgv">対象となるグリッド</param>
    ''' <param name="lblCount">選択済件数を示すlabel</param>
    ''' <param name="lblTotalCount">グリッドのデータ件数を示すlabel</param>
    Private Sub updDisplayCount(ByVal strColumnName As String _
                                , ByVal dgv As DataGridView _
                                , ByVal lblCount As Label _
                                , ByVal lblTotalCount As Label)
        log(clsSysMst.logLevel.logDBG, "updDisplayCount", "選択済件数と全体件数を更新")
        Dim cnt As Integer = 0
        Try
            For Each dgvr As DataGridViewRow In dgv.Rows
                ' A row is counted when isChecked accepts its cell, so Boolean True, -1 and "True"
                ' all count.
                If isChecked(dgvr.Cells(strColumnName).Value) Then
                    cnt += 1
                End If
            Next
            ' The counts use a thousands separator, so 1234 selected rows show as "1,234".
            lblCount.Text = Format(cnt, "#,##0")
            lblTotalCount.Text = Format(dgv.Rows.Count, "#,##0")
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 選択列の値がチェック状態か
    ''' </summary>
    Private Function isChecked(ByVal value As Object) As Boolean
        ' Nothing and DBNull count as unchecked. Other values are compared as text, so -1, "-1"
        ' and any-case "True" are checked, while 1 or "1" are not.
        If value Is Nothing OrElse value Is DBNull.Value Then Return False
        If TypeOf value Is Boolean Then Return CBool(value)
        Dim str As String = value.ToString
        Return str = CStr(-1) OrElse String.Equals(str, "True", StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' 選択済の行（DataRow）に更新済のものがあるか
    ''' </summary>
    Private Function chkUpdated(ByVal dgv As DataGridView, ByVal strSelected As String, ByVal strUpdated As String) As Boolean
        log(clsSysMst.logLevel.logDBG, "chkUpdated", "更新済チェック")
        Try
            For Each row As DataGridViewRow In dgv.Rows
                ' The method returns True at the first ticked row whose UPDATED is set and not 0,
                ' which means Updated (1) or UpdateError (9). A null UPDATED counts as not
                ' updated.
                If isChecked(row.Cells(strSelected).Value) AndAlso _
                   Not row.Cells(strUpdated).Value Is Nothing AndAlso Not row.Cells(strUpdated).Value Is DBNull.Value AndAlso _
                   CInt(row.Cells(strUpdated).Value) <> ENUM_UPDATED.UnUpdated Then
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 一覧の選択・選択解除
    ''' </summary>
    Private Sub setAllSelected(ByVal dgv As DataGridView, ByVal blnSelect As Boolean)
        Dim dt As DataTable = TryCast(dgv.DataSource, DataTable)
        If dt Is Nothing Then Exit Sub
        ' EndEdit commits any pending cell edit before the DataRows are changed, so the edit
        ' cannot overwrite the new values afterwards.
        dgv.EndEdit()
        For Each dr As DataRow In dt.Rows
            ' Deleted rows are skipped because reading their current values throws.
            If dr.RowState = DataRowState.Deleted Then Continue For
            '更新済の行はそのまま、貸出一覧の貸出不可の行は選択しない
            If CInt(dr("UPDATED")) <> ENUM_UPDATED.UnUpdated Then Continue For
            If blnSelect AndAlso dgv Is dgv104PRINELIN010F010 AndAlso CInt(dr("LENDCAP")) = 0 Then Continue For
            dr("SELECTED") = IIf(blnSelect, -1, 0)
        Next
        dgv.Refresh()
        ' refreshCount updates the count labels and the tab's button states to match the new
        ' ticks.
        refreshCount(dgv)
    End Sub

    ''' <summary>
    ''' 選択されていない行を一覧から消す
    ''' </summary>
    Private Sub delUnSelectRow(ByVal dgv As DataGridView)
        Dim dt As DataTable = TryCast(dgv.DataSource, DataTable)
        If dt Is Nothing Then Exit Sub
        dgv.EndEdit()
        ' The loop runs backwards because RemoveAt shifts later rows down. A forward loop would
        ' skip the row after each removal.
        For i As Integer = dt.Rows.Count - 1 To 0 Step -1
            If Not isChecked(dt.Rows(i)("SELECTED")) Then
                dt.Rows.RemoveAt(i)
            End If
        Next
        ' AcceptChanges marks every remaining row Unchanged, so any edits made before are now
        ' committed.
        dt.AcceptChanges()
    End Sub

    ''' <summary>
    ''' 一覧を空にする
    ''' </summary>
    Private Sub clearGrid(ByVal dgv As DataGridView)
        Dim dt As DataTable = TryCast(dgv.DataSource, DataTable)
        If dt Is Nothing Then Exit Sub
        ' Rows.Clear removes the rows outright rather than marking them deleted. The grid stays
        ' bound to the same, now empty, table.
        dt.Rows.Clear()
        dt.AcceptChanges()
    End Sub

    ''' <summary>
    ''' 並べ替え条件の登録
    ''' </summary>
    Private Sub setGridSortCriteria()
        log(clsSysMst.logLevel.logDBG, "setGridSortCriteria", "ソート配列設定処理")
        Dim al As ArrayList
        Try
            cliGridSort.Clear()
            For i As Integer = 0 To SortBefore.Length - 1
                al = New ArrayList
                ' Each name column sorts through its paired code column from SortAfter, then
                ' PATIENT_NO and MNGITEM_CD ascending and SERIAL_NO descending. For example,
                ' clicking BORROWER_NM sorts on BORROWER_CD first. The code column's direction is
                ' given as NONE.
                al.Add(New DictionaryEntry(SortAfter(i), Enum_SortType.NONE))
                al.Add(New DictionaryEntry("PATIENT_NO", Enum_SortType.ASC))
                al.Add(New DictionaryEntry("MNGITEM_CD", Enum_SortType.ASC))
                al.Add(New DictionaryEntry("SERIAL_NO", Enum_SortType.DESC))
                cliGridSort.Add(SortBefore(i), al)
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 見出しクリックで並べ替え（全一覧共通）
    ''' </summary>
    Private Sub dgvList_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) _
        Handles dgv063PRINELIN010F010.ColumnHeaderMouseClick, dgv386PRINELIN010F010.ColumnHeaderMouseClick, _
                dgv104PRINELIN010F010.ColumnHeaderMouseClick, dgv178PRINELIN010F010.ColumnHeaderMouseClick, _
                dgv220PRINELIN010F010.ColumnHeaderMouseClick, dgv297PRINELIN010F010.ColumnHeaderMouseClick, _
                dgv420PRINELIN010F010.ColumnHeaderMouseClick
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)
            ' Header clicks on the row header column (index -1) and clicks on unbound grids are
            ' ignored. Unbound columns and the SELECTED tick column never sort.
            If dgv.DataSource Is Nothing OrElse e.ColumnIndex < 0 Then Exit Sub
            Dim col As DataGridViewColumn = dgv.Columns(e.ColumnIndex)
            If String.IsNullOrEmpty(col.DataPropertyName) OrElse col.DataPropertyName = "SELECTED" Then Exit Sub
            cliGridSort.SortRow(dgv, col.DataPropertyName, e.ColumnIndex)
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 選択列のチェック変更を件数に反映（全一覧共通）
    ''' </summary>
    Private Sub dgvList_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) _
        Handles dgv063PRINELIN010F010.CellContentClick, dgv104PRINELIN010F010.CellContentClick, _
                dgv178PRINELIN010F010.CellContentClick, dgv220PRINELIN010F010.CellContentClick, _
                dgv297PRINELIN010F010.CellContentClick, dgv420PRINELIN010F010.CellContentClick
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
            Dim col As DataGridViewColumn = dgv.Columns(e.ColumnIndex)
            If col.DataPropertyName = "SELECTED" Then
                Dim dr As DataRow = CType(dgv.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
                '貸出不可・処理済の行は選択できない（登録一覧は出力のため登録済の行も選べる）
                If isChecked(dr("SELECTED")) Then
                    dr("SELECTED") = 0
                ElseIf dgv Is dgv063PRINELIN010F010 OrElse _
                       (CInt(dr("UPDATED")) = ENUM_UPDATED.UnUpdated AndAlso Not (dgv Is dgv104PRINELIN010F010 AndAlso CInt(dr("LENDCAP")) = 0)) Then
                    dr("SELECTED") = -1
                End If
                ' The row is redrawn by hand because the value was written to the DataRow, not
                ' through the cell.
                dgv.InvalidateRow(e.RowIndex)
                refreshCount(dgv)
            ElseIf col.DataPropertyName = "MNGITEM_RNM" AndAlso TypeOf col Is DataGridViewButtonColumn Then
                Dim dr As DataRow = CType(dgv.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
                exeShownPRINELIN010F060(dr("PATIENT_NO").ToString, dr("MNGITEM_CD").ToString, CInt(dr("SERIAL_NO")))
            ElseIf TypeOf col Is XCM.BT_DataGridView.DataGridViewImageButtonColumn Then
                'ごみ箱：未処理の行を一覧から消す
                Dim dr As DataRow = CType(dgv.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
                ' The trash button removes the DataRow itself, and only for unprocessed rows.
                ' Processed rows stay so their result colour remains visible.
                If CInt(dr("UPDATED")) = ENUM_UPDATED.UnUpdated Then
                    dr.Table.Rows.Remove(dr)
                    refreshCount(dgv)
                End If
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 一覧の件数表示を更新
    ''' </summary>
    Private Sub refreshCount(ByVal dgv As DataGridView)
        ' Each grid has its own selected and total labels plus a tab restyle. dgv063 only
        ' restyles, and dgv386 matches no case, so nothing happens for it.
        Select Case True
            Case dgv Is dgv104PRINELIN010F010
                updDisplayCount(COL_LEND_SELECTED, dgv104PRINELIN010F010, lbl100PRINELIN010F010, lbl102PRINELIN010F010)
                setControlStyleLend()
            Case dgv Is dgv178PRINELIN010F010
                updDisplayCount(COL_BACK_SELECTED, dgv178PRINELIN010F010, lbl174PRINELIN010F010, lbl176PRINELIN010F010)
                setControlStyleBack()
            Case dgv Is dgv220PRINELIN010F010
                updDisplayCount(COL_MUPD_SELECTED, dgv220PRINELIN010F010, lbl216PRINELIN010F010, lbl218PRINELIN010F010)
                setControlStyleUpd()
            Case dgv Is dgv297PRINELIN010F010
                updDisplayCount(COL_LUPD_SELECTED, dgv297PRINELIN010F010, lbl293PRINELIN010F010, lbl295PRINELIN010F010)
                setControlStyleLendUpd()
            Case dgv Is dgv420PRINELIN010F010
                updDisplayCount(COL_RECV_SELECTED, dgv420PRINELIN010F010, lbl416PRINELIN010F010, lbl418PRINELIN010F010)
                setControlStyleRcv()
            Case dgv Is dgv063PRINELIN010F010
                setControlStyleAddMeisai()
        End Select
    End Sub

    ''' <summary>
    ''' 更新済・エラーの行に色を付ける
    ''' </summary>
    Private Sub setUpdatedColor(ByVal dgv As DataGridView)
        For Each row As DataGridViewRow In dgv.Rows
            Dim dr As DataRow = CType(row.DataBoundItem, DataRowView).Row
            ' The UPDATED value sets the whole row's text colour: 1 and 9 use the result colours.
            ' On the lend grid, unprocessed rows with LENDCAP 0 are greyed. The column check keeps
            ' tables without LENDCAP from throwing.
            Select Case CInt(dr("UPDATED"))
                Case ENUM_UPDATED.Updated
                    row.DefaultCellStyle.ForeColor = CR_UPDATEDBACKCOLOR
                Case ENUM_UPDATED.UpdateError
                    row.DefaultCellStyle.ForeColor = CR_UPDATEERRORBACKCOLOR
                Case Else
                    If dr.Table.Columns.Contains("LENDCAP") AndAlso dgv Is dgv104PRINELIN010F010 AndAlso CInt(dr("LENDCAP")) = 0 Then
                        row.DefaultCellStyle.ForeColor = CR_DISABLEFORECOLOR
                    Else
                        row.DefaultCellStyle.ForeColor = CR_DEFAULTFORECOLOR
                    End If
            End Select
        Next
    End Sub

    ''' <summary>
    ''' 非表示列の設定（どの管理物にも見出しが無い項目は表示しない）
    ''' </summary>
    Private Sub setUnVisibleColumns()
        log(clsSysMst.logLevel.logDBG, "setUnVisibleColumns", "非表示列設定処理")
        Dim bByoreki As Boolean = False
        Dim bDiv1 As Boolean = False
        Dim bDiv2 As Boolean = False
        Dim bDate1 As Boolean = False
        Dim bDate2 As Boolean = False
        Try
            If pdtMngItem Is Nothing Then Exit Sub
            ' A column is shown when at least one item in pdtMngItem has a title for it. For
            ' example, if no item has DATE2TITLE, DATE2 is hidden on all seven grids.
            For Each dr As DataRow In pdtMngItem.Rows
                ' BYOREKITITLE is read only when the column exists. The other four title columns
                ' are read without that check.
                If dr.Table.Columns.Contains("BYOREKITITLE") AndAlso dr("BYOREKITITLE") IsNot DBNull.Value Then bByoreki = True
                If dr("DIV1TITLE") IsNot DBNull.Value Then bDiv1 = True
                If dr("DIV2TITLE") IsNot DBNull.Value Then bDiv2 = True
                If dr("DATE1TITLE") IsNot DBNull.Value Then bDate1 = True
                If dr("DATE2TITLE") IsNot DBNull.Value Then bDate2 = True
            Next
            For Each dgv As DataGridView In New DataGridView() {dgv063PRINELIN010F010, dgv386PRINELIN010F010, dgv104PRINELIN010F010, _
                                                                 dgv178PRINELIN010F010, dgv220PRINELIN010F010, dgv297PRINELIN010F010, dgv420PRINELIN010F010}
                For Each col As DataGridViewColumn In dgv.Columns
                    Select Case col.DataPropertyName
                        Case "DIV1_RNM" : col.Visible = bDiv1
                        Case "DIV2_RNM" : col.Visible = bDiv2
                        Case "DATE1" : col.Visible = bDate1
                        Case "DATE2" : col.Visible = bDate2
                        ' On dgv386 the BYOREKI_NO visibility is left as it is.
                        Case "BYOREKI_NO" : If dgv IsNot dgv386PRINELIN010F010 Then col.Visible = bByoreki
                    End Select
                Next
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 主キー（患者番号・管理物・シリアルNo・貸出シリアルNo）を設定した DataTable
    ''' </summary>
    Private Function setPrimaryKeyMngInfo(ByVal dt As DataTable) As DataTable
        Try
            If dt Is Nothing Then Return dt
            Dim keys As New List(Of DataColumn)
            ' Only columns that exist become key parts, so a table without LENDSERIAL_NO is keyed
            ' on the first three.
            For Each nm As String In New String() {"PATIENT_NO", "MNGITEM_CD", "SERIAL_NO", "LENDSERIAL_NO"}
                If dt.Columns.Contains(nm) Then keys.Add(dt.Columns(nm))
            Next
            Try
                ' PrimaryKey throws ArgumentException when existing rows share a key. The table is
                ' then returned with no key, and mergeGridData imports every incoming row into it.
                dt.PrimaryKey = keys.ToArray
            Catch ex As ArgumentException
                '同じキーの行がある場合（検索結果の重複）は主キーを付けない
            End Try
            For Each col As DataColumn In dt.Columns
                ' Every column is made writable so that the handlers in this form can write
                ' SELECTED and other columns of the bound rows.
                col.ReadOnly = False
            Next
            Return dt
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 一覧に表示中の DataTable に検索結果を加える（同じ行は置き換えない）
    ''' </summary>
    Private Function mergeGridData(ByVal dgv As DataGridView, ByVal dtNew As DataTable, ByVal blnClear As Boolean) As DataTable
        Dim dt As DataTable = TryCast(dgv.DataSource, DataTable)
        Dim blnUpdated As Boolean = False
        If dt IsNot Nothing Then
            For Each dr As DataRow In dt.Rows
                ' One processed row is enough to make the whole table be replaced rather than
                ' merged.
                If dr.RowState <> DataRowState.Deleted AndAlso CInt(dr("UPDATED")) <> ENUM_UPDATED.UnUpdated Then
                    blnUpdated = True
                    Exit For
                End If
            Next
        End If
        '処理済の行がある一覧は置き換える
        If dt Is Nothing OrElse blnClear OrElse blnUpdated Then
            dt = dtNew
            dgv.DataSource = dt
            Return dt
        End If
        For Each dr As DataRow In dtNew.Rows
            Dim found As Boolean = False
            ' Without a primary key, found stays False and every incoming row is imported.
            If dt.PrimaryKey.Length > 0 Then
                Dim key(dt.PrimaryKey.Length - 1) As Object
                For i As Integer = 0 To dt.PrimaryKey.Length - 1
                    ' Key values are read from dtNew by the key's column names, so dtNew needs
                    ' those columns. For example, a three-part key needs PATIENT_NO, MNGITEM_CD
                    ' and SERIAL_NO.
                    key(i) = dr(dt.PrimaryKey(i).ColumnName)
                Next
                found = dt.Rows.Find(key) IsNot Nothing
            End If
            If Not found Then
                dt.ImportRow(dr)
            End If
        Next
        ' AcceptChanges marks the imported rows Unchanged, so later RowState checks see them as
        ' committed.
        dt.AcceptChanges()
        Return dt
    End Function

#End Region

#Region "値の補完"

    ''' <summary>
    ''' 空白更新：「する」なら空（NULL）、「しない」なら登録済の値
    ''' </summary>
    Private Function getEmpty(ByVal strValue As String) As String
        ' The blank-update radio depends on the tab: rdo475 on the receive tab and rdo264 on every
        ' other tab.
        If getBlankUpdRadio().Checked Then
            '空文字は NULL として登録される（Nothing は遅延バインドの setVal で型を決められない）
            Return ""
        End If
        ' A Nothing value becomes "", so the caller always gets a string. For example, Nothing
        ' with the radio off gives "".
        Return If(strValue, "")
    End Function

    ''' <summary>
    ''' 空白更新：「する」なら空（NULL）、「しない」なら登録済の日付
    ''' </summary>
    Private Function getEmptyDate(ByVal dtValue As Date) As Date
        If getBlankUpdRadio().Checked Then
            ' Returning Nothing from a Date function gives Date.MinValue, which the rest of this
            ' form treats as no date.
            Return Nothing
        End If
        Return dtValue
    End Function

    ''' <summary>
    ''' 表示中のタブの「空白更新する」ラジオボタン
    ''' </summary>
    Private Function getBlankUpdRadio() As RadioButton
        If tab001PRINELIN010F010.SelectedTab Is tpg400PRINELIN010F010 Then
            Return rdo475PRINELIN010F010
        End If
        Return rdo264PRINELIN010F010
    End Function

    ''' <summary>
    ''' （受領）空白更新：rdo が選択されていれば空（NULL）、それ以外は登録済の値
    ''' </summary>
    Private Function getRcvEmpty(ByVal rdo As RadioButton, ByVal strValue As String) As String
        ' These receive-tab versions take the radio as a parameter instead of choosing it by tab.
        ' Otherwise they match getEmpty and getEmptyDate.
        If rdo.Checked Then
            Return ""
        End If
        Return If(strValue, "")
    End Function

    ''' <summary>
    ''' （受領）空白更新：rdo が選択されていれば空（NULL）、それ以外は登録済の日付
    ''' </summary>
    Private Function getRcvEmptyDate(ByVal rdo As RadioButton, ByVal dtValue As Date) As Date
        If rdo.Checked Then
            Return Nothing
        End If
        Return dtValue
    End Function

#End Region

#Region "DataTable 検索条件"

    ''' <summary>
    ''' 管理状況コンボ（DataTable）の条件
    ''' </summary>
    Private Function getWhereMngItemMngStatus(ByVal strMngStatus_Cd As String) As String
        ' Each code passes through cliCom.getDtItmValue and is then placed inside single quotes in
        ' a DataTable.Select filter string.
        Return "MNGSTATUS_CD = '" & cliCom.getDtItmValue(strMngStatus_Cd) & "'"
    End Function

    ''' <summary>
    ''' 保管場所コンボ（DataTable）の条件
    ''' </summary>
    Private Function getWhereKeepLct(ByVal strKeepLct_Cd As String) As String
        Return "KEEPLCT_CD = '" & cliCom.getDtItmValue(strKeepLct_Cd) & "'"
    End Function

    ''' <summary>
    ''' 管理物情報（DataTable）の１行の条件
    ''' </summary>
    Private Function getWhereMngItemInfo(ByVal strPatient_No As String, ByVal strMngItem_Cd As String, ByVal strSerial_No As String) As String
        Return "PATIENT_NO = '" & cliCom.getDtItmValue(strPatient_No) & "'" _
             & " AND MNGITEM_CD = '" & cliCom.getDtItmValue(strMngItem_Cd) & "'" _
             & " AND SERIAL_NO = " & CInt(strSerial_No)
    End Function

    ''' <summary>
    ''' 管理物情報（DataTable）の、同じ分冊元（VOLUMEKEY）を持つ行の条件
    ''' </summary>
    Private Function getWhereMngItemInfoVolumeKey(ByVal strPatient_No As String, ByVal strMngItem_Cd As String, ByVal strVolumeKey As String) As String
        Return "PATIENT_NO = '" & cliCom.getDtItmValue(strPatient_No) & "'" _
             & " AND MNGITEM_CD = '" & cliCom.getDtItmValue(strMngItem_Cd) & "'" _
             & " AND VOLUMEKEY = " & CInt(strVolumeKey)
    End Function

#End Region

#Region "マスタ・DB 参照"

    ''' <summary>
    ''' 保持項目（LTI_MNGITEM_RETVALUE）：管理物コード → 保持する項目名の一覧（Hashtable）
    ''' </summary>
    Private Function getMngItemRetValue(ByVal db As XCM.clsDB) As Hashtable
        log(clsSysMst.logLevel.logDBG, "getMngItemRetValue", "保持項目の取得")
        Dim ht As New Hashtable
        Dim ar As New ArrayList
        Try
            db.setSQL(sqlPRINELIN010F010.strSqlSelLTI_MNGITEM_RETVALUE)
            db.setParam(sqlPRINELIN010F010.prmUSER_CD, clsDB.Enum_dbType.STRING)
            db.setVal(sqlPRINELIN010F010.prmUSER_CD, _userID)
            db.setParam(sqlPRINELIN010F010.prmSCREEN_CD, clsDB.Enum_dbType.STRING)
            db.setVal(sqlPRINELIN010F010.prmSCREEN_CD, Me.Name)
            ' execQuery fills ar with one datLTI_MNGITEM_RETVALUE per row for this user and form.
            db.execQuery(GetType(datLTI_MNGITEM_RETVALUE), ar, False)
            For Each rec As datLTI_MNGITEM_RETVALUE In ar
                ' The records are grouped by item code. For example, two records for item A and
                ' one for item B give two keys, with lists of two and one.
                If Not ht.ContainsKey(rec.MNGITEM_CD) Then
                    ht(rec.MNGITEM_CD) = New ArrayList
                End If
                CType(ht(rec.MNGITEM_CD), ArrayList).Add(rec)
            Next
            Return ht
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 貸出目的と起点日から返却予定日を求めます（目的に日数が無ければ空）。
    ''' </summary>
    Private Function calcEexpectBack_DT(ByVal dteFrom As XCM.BT_Date, ByVal cmbAim As XCM.BT_MultiComboBox, ByVal dtAim As DataTable) As Date
        Try
            ' Every case that cannot produce a date returns Date.MinValue: no start control, no
            ' start date, no purpose table, no purpose text, no matching purpose, or a null
            ' LENDDAYS.
            If dteFrom Is Nothing OrElse dteFrom.DateValue = Date.MinValue OrElse dtAim Is Nothing Then
                Return Date.MinValue
            End If
            Dim strAim As String = cmbAim.Text
            If String.IsNullOrEmpty(strAim) Then
                Return Date.MinValue
            End If
            ' Only the first purpose row matching the combo text is used.
            Dim rows() As DataRow = dtAim.Select("LENDAIM_CD = '" & cliCom.getDtItmValue(strAim) & "'")
            If rows.Length = 0 OrElse rows(0)("LENDDAYS") Is DBNull.Value Then
                Return Date.MinValue
            End If
            ' The due date is the start date plus LENDDAYS. For example, a start on the 1st with
            ' LENDDAYS 14 gives the 15th.
            Return dteFrom.DateValue.AddDays(CInt(rows(0)("LENDDAYS")))
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 管理物の、返却されていない貸出情報（貸出中なら１件以上）
    ''' </summary>
    Private Function getLendCap(ByVal strPatient_No As String, ByVal strMngItem_Cd As String, ByVal intSerial_No As Object) As ArrayList
        Dim ar As New ArrayList
        Try
            Using db As New XCM.clsDB(clsSysMst.ctlConfigData, False)
                db.setSQL(sqlPRINELIN010F010.strSqlSelLendInfo_Lending)
                ' The serial arrives as Object and is converted with CInt, so Nothing becomes 0
                ' and text that is not numeric throws.
                setKeyParam(db, strPatient_No, strMngItem_Cd, CInt(intSerial_No))
                db.execQuery(GetType(datPRINELIN010F010_LENDINFO), ar, False)
            End Using
            Return ar
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 管理物情報１件（無ければ Nothing）
    ''' </summary>
    Private Function getMngItemInfo(ByVal strMngItem_Cd As String, ByVal strPatient_No As String, ByVal intSerial_No As Object) As datPRINELIN010F010_MNGITEMINFO
        Dim ar As New ArrayList
        Try
            Using db As New XCM.clsDB(clsSysMst.ctlConfigData, False)
                db.setSQL("SELECT PATIENT_NO, MNGITEM_CD, SERIAL_NO, BYOREKI_NO, DIV1_CD, DIV2_CD, FIRSTRECEIVING_DT, LASTRECEIVING_DT," & _
                          " RECIPIENT_CD, KEEPLCT_CD, MNGSTATUS_CD, REMARKS, DATE1, DATE2, DOCTOR_CD, MNGITEMCMB1, MNGITEMCMB2," & _
                          " MNGITEMTEXT1, MNGITEMTEXT2, MNGITEMCHK1, MNGITEMCHK2, MNGITEMCHK3, MNGITEMCHK4, VOLUMEKEY, LASTUPDUSER_CD, LASTUPD_DT" & _
                          " FROM LTI_MNGITEMINFO WHERE PATIENT_NO = @PATIENT_NO AND MNGITEM_CD = @MNGITEM_CD AND SERIAL_NO = @SERIAL_NO")
                ' The inline SQL above names @PATIENT_NO, @MNGITEM_CD and @SERIAL_NO, so
                ' setKeyParam's parameter constants have to resolve to those names for the query
                ' to bind.
                setKeyParam(db, strPatient_No, strMngItem_Cd, CInt(intSerial_No))
                ' No matching row returns Nothing. Using still disposes the connection before the
                ' method returns.
                If db.execQuery(GetType(datPRINELIN010F010_MNGITEMINFO), ar, False) < 1 Then
                    Return Nothing
                End If
            End Using
            ' Only the first record is returned, even if several rows come back.
            Return CType(ar(0), datPRINELIN010F010_MNGITEMINFO)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 管理物のキー（患者番号・管理物コード・シリアルNo）をパラメータに設定
    ''' </summary>
    Private Sub setKeyParam(ByVal db As XCM.clsDB, ByVal strPatient_No As String, ByVal strMngItem_Cd As String, ByVal intSerial_No As Integer)
        db.setParam(sqlPRINELIN010F010.prmPATIENT_NO, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmPATIENT_NO, strPatient_No)
        db.setParam(sqlPRINELIN010F010.prmMNGITEM_CD, clsDB.Enum_dbType.STRING)
        db.setVal(sqlPRINELIN010F010.prmMNGITEM_CD, strMngItem_Cd)
        db.setParam(sqlPRINELIN010F010.prmSERIAL_NO, clsDB.Enum_dbType.INTEGER)
        db.setVal(sqlPRINELIN010F010.prmSERIAL_NO, intSerial_No, False)
    End Sub

    ''' <summary>
    ''' 管理状況の、固定コード１が pFixedCd1 のもの（表示順で最初）
    ''' </summary>
    Private Function getStatusByFixedCd1(ByVal strMngItem_Cd As String, ByVal pFixedCd1 As String) As String
        ' Matching statuses are sorted by DSPORDER and then MNGSTATUS_CD, and the first one's code
        ' is returned. Nothing is returned when none match.
        Dim rows() As DataRow = pdtMngStatus.Select("MNGITEM_CD = '" & cliCom.getDtItmValue(strMngItem_Cd) & "' AND FIXED_CD1 = '" & pFixedCd1 & "'", "DSPORDER, MNGSTATUS_CD")
        If rows.Length = 0 Then Return Nothing
        Return rows(0)("MNGSTATUS_CD").ToString
    End Function

    ''' <summary>
    ''' 初回受領日の必須チェック（管理状況の固定コードから）
    ''' </summary>
    Private Function ChkRequiredReceivingDt(ByVal pMngItem As String, ByVal pMngStatus As String) As Boolean
        log(clsSysMst.logLevel.logDBG, "ChkRequiredReceivingDt", "受領日の必須項目チェック")
        Dim objMngStatus As XSP.datLTM_MNGITEMMNGSTATUS_Kbn = Nothing
        Try
            If String.IsNullOrEmpty(pMngItem) OrElse String.IsNullOrEmpty(pMngStatus) Then
                Return False
            End If
            objMngStatus = cliStatus.getMngStatusOneRec(cliCom.getDtItmValue(pMngItem), pMngStatus)
            ' For a string, = Nothing is also True for "", so an empty MNGITEM_CD on the returned
            ' record counts as no status found, and the method returns False.
            If Not objMngStatus.MNGITEM_CD = Nothing Then
                ' The date is required when FIXED_CD2 is anything but "1", or when FIXED_CD1 is
                ' "2". For example, FIXED_CD2 "1" with FIXED_CD1 "2" still requires it.
                If objMngStatus.FIXED_CD2 <> "1" OrElse objMngStatus.FIXED_CD1 = "2" Then
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 初回受領日と最終受領日の比較（初回が後なら 1、比較できなければ 0）
    ''' </summary>
    Private Function CmpReceivingDt(ByVal pFirstDT As String, ByVal pLastDT As String) As Integer
        log(clsSysMst.logLevel.logDBG, "CmpReceivingDt", "初回受領日と最終受領日の日付比較")
        Dim dFirst As Date
        Dim dLast As Date
        ' 0 also stands for "not comparable": an empty value, a value that cannot be parsed or
        ' Date.MinValue all give 0, the same result as equal dates.
        If String.IsNullOrEmpty(pFirstDT) OrElse String.IsNullOrEmpty(pLastDT) Then Return 0
        If Not Date.TryParse(pFirstDT, dFirst) OrElse Not Date.TryParse(pLastDT, dLast) Then Return 0
        If dFirst = Date.MinValue OrElse dLast = Date.MinValue Then Return 0
        ' Math.Sign reduces the comparison to -1, 0 or 1. A first date after the last gives 1, the
        ' same day gives 0 and an earlier first date gives -1.
        Return Math.Sign(Date.Compare(dFirst, dLast))
    End Function

#End Region

End Class

' Manages the settings and checks for a statistics ledger screen. SetControlStyle enables and
' disables controls for each screen event, and on a print-mode choice it calls
' SetControlValueFromDefinition. That method reads the statistics definition records, picks one,
' and fills the individual-setting controls, using SetSheetCombo for the sheet list.
' GetIndividualData, IsDifferentIndivisualData and UpdStatisticsDefinition read those controls
' back, while ChkPrintCondition, ChkPrintConditionDate and ChkIndividualData add entries to the
' shared error list. The methods share the form fields pPrintMode, datDefinitionSave and
' datDefinitionBefore. pPrintMode must be set before anything calls PrefixDefinitionCd, because
' the definition codes are built from it.
Imports XCM
Imports XSP
Partial Public Class LST010F010
    Inherits LST000F010

#Region "コントロールスタイル設定"
    ''' <summary>
    ''' Every listed control is first enabled, and then each event case only disables some of them,
    ''' so any control a case does not name stays enabled. printType is read only in the
    ''' PrintModeSelect case. The CSV rule at the end runs after every case.
    ''' </summary>
    Private Sub SetControlStyle(ByVal eventType As Enum_Event, Optional ByVal printType As clsLST010F010.Enum_PrintMode = clsLST010F010.Enum_PrintMode.None)
        log(clsSysMst.logLevel.logDBG, "SetControlStyle", "コントロールスタイル設定 Start")
        Try
            'コントロールスタイル設定は各画面処理の整合性維持のための設定であるが、同時に誤操作回避を目的とした設定である。
            '実務上必要な操作もスタイル設定で制限するのかの判断は別途必要であるが、要件定義では全てのコントロールに対し、
            '誤操作回避を目的に"無効"にはしていない
            '実際の実行については、誤操作回避の目的をあらかじめ防ぐために実行コントロールは無効とされることが前提
            '後述の画面処理で有効かつ意図した処理がトリガーとなって初めて有効化するものは、各処理で設定する
            '本処理（コントロールスタイルの設定処理）はあくまでも誤操作防止を目的とし、初期表示処理の最初に行われるの処理である
            btn004LST000F010.Enabled = True     '印刷ボタン
            btn005LST000F010.Enabled = True     '設定クリアボタン
            btn006LST000F010.Enabled = True     '並び替えボタン
            btn007LST000F010.Enabled = True     'CSV出力ボタン
            btn008LST000F010.Enabled = True     '閉じるボタン
            cmb003LST010F010.Enabled = True     '対象物List
            dte007LST010F010.Enabled = True     '貸出日From
            dte009LST010F010.Enabled = True     '貸出日To
            chk011LST010F010.Enabled = True     'ゼロ行出力
            rdo021LST010F010.Enabled = True     '年度別
            rdo023LST010F010.Enabled = True     '月度別
            rdo033LST010F010.Enabled = True     '件数
            rdo035LST010F010.Enabled = True     '延べ日数
            dte039LST010F010.Enabled = True     '利用日数From
            dte041LST010F010.Enabled = True     '利用日数To
            rdo042LST010F010.Enabled = True     '共通
            ' The individual-setting button depends on the user's EditStatistics authority, but
            ' the Initialize and Update cases below disable it whatever the authority.
            If cliXTM_USER.getAuthority(clsXTM_USER.Enum_Authority.EditStatistics) = True Then
                btn047LST010F010.Enabled = True '個別設定ボタン
            Else
                btn047LST010F010.Enabled = False '[IM00156](Mod)個別設定ボタン(権限が無い場合に使用不能にする)
            End If
            btn048LST010F010.Enabled = True     '台帳出力ボタン
            btn049LST010F010.Enabled = True     '保存ボタン
            btn050LST010F010.Enabled = True     '復元ボタン
            txt051LST010F010.Enabled = True     '台帳タイトル
            cmb053LST010F010.Enabled = True     'ゼロ行出力
            cmb056LST010F010.Enabled = True     '用途表示
            cmb059LST010F010.Enabled = True     '並び順
            txt062LST010F010.Enabled = True     'Excelテンプレートファイル名
            btn063LST010F010.Enabled = True     '参照ボタン
            cmb065LST010F010.Enabled = True     'シート名

            Select Case eventType
                ' Initialize leaves only the search conditions, the radio buttons and the close
                ' button usable, clears both radio panels, and resets the mode.
                Case Enum_Event.Initialize
                    btn004LST000F010.Enabled = False    '印刷ボタン
                    btn005LST000F010.Enabled = False    '設定クリアボタン
                    btn006LST000F010.Enabled = False    '並び替えボタン
                    btn007LST000F010.Enabled = False    'CSV出力ボタン
                    btn047LST010F010.Enabled = False    '個別設定ボタン
                    btn048LST010F010.Enabled = False    '台帳出力ボタン
                    btn049LST010F010.Enabled = False    '保存ボタン
                    btn050LST010F010.Enabled = False    '復元ボタン
                    txt051LST010F010.Enabled = False    '台帳タイトル
                    cmb053LST010F010.Enabled = False    'ゼロ行出力
                    cmb056LST010F010.Enabled = False    '用途表示
                    cmb059LST010F010.Enabled = False    '並び順
                    txt062LST010F010.Enabled = False    'Excelテンプレートファイル名
                    btn063LST010F010.Enabled = False    '参照ボタン
                    cmb065LST010F010.Enabled = False    'シート名

                    '選択済ラジオボタンのクリア
                    ClearRadioButton(Me.tlp012LST010F010)
                    ClearRadioButton(Me.tlp025LST010F010)
                    'Windowsのバグを考慮
                    rdo042LST010F010.Checked = False

                    ' Resetting the mode keeps a later call to PrefixDefinitionCd or
                    ' GetIndividualData from building codes from the previous mode.
                    pPrintMode = clsLST010F010.Enum_PrintMode.None

                Case Enum_Event.PrintModeSelect
                    btn048LST010F010.Enabled = False    '台帳出力ボタン
                    btn049LST010F010.Enabled = False    '保存ボタン
                    btn050LST010F010.Enabled = False    '復元ボタン
                    txt051LST010F010.Enabled = False    '台帳タイトル
                    cmb053LST010F010.Enabled = False    'ゼロ行出力
                    cmb056LST010F010.Enabled = False    '用途表示
                    cmb059LST010F010.Enabled = False    '並び順
                    txt062LST010F010.Enabled = False    'Excelテンプレートファイル名
                    btn063LST010F010.Enabled = False    '参照ボタン
                    cmb065LST010F010.Enabled = False    'シート名

                    ' The mode is stored before the inner Select so that
                    ' SetControlValueFromDefinition reads the new value. The Case Else branch
                    ' overwrites it with None again for a value it does not recognise.
                    pPrintMode = printType

                    '印刷タイプの判定
                    Select Case CInt(printType)
                        ' Each mode clears the radio panel of the other group, so only one
                        ' selection stays checked across the two panels. The labels are set after
                        ' ClearRadioButton because that method blanks both labels.
                        Case CInt(clsLST010F010.Enum_PrintMode.L_DivByPurpose)
                            '件数
                            '選択済ラジオボタンのクリア
                            ClearRadioButton(Me.tlp025LST010F010)
                            lbl044LST010F010.Text = lbl020LST010F010.Text '利用目的ラベル
                            lbl046LST010F010.Text = lbl019LST010F010.Text '利用日数ラベル
                            'Windowsのバグを考慮
                            rdo042LST010F010.Checked = False
                            'Windowsのバグを考慮
                            rdo042LST010F010.Checked = False
                        Case CInt(clsLST010F010.Enum_PrintMode.L_PurposeByMonth)
                            '延べ日数
                            '選択済ラジオボタンのクリア
                            ClearRadioButton(Me.tlp025LST010F010)
                            lbl044LST010F010.Text = lbl022LST010F010.Text '利用目的ラベル
                            lbl046LST010F010.Text = lbl018LST010F010.Text '利用日数ラベル
                            'Windowsのバグを考慮
                            rdo042LST010F010.Checked = False
                            'Windowsのバグを考慮
                            rdo042LST010F010.Checked = False
                        Case CInt(clsLST010F010.Enum_PrintMode.U_DivByMonth)
                            '共通
                            '選択済ラジオボタンのクリア
                            ClearRadioButton(Me.tlp012LST010F010)
                            lbl044LST010F010.Text = lbl032LST010F010.Text '利用目的ラベル
                            lbl046LST010F010.Text = lbl031LST010F010.Text '利用日数ラベル
                            'Windowsのバグを考慮
                            rdo042LST010F010.Checked = False
                        Case CInt(clsLST010F010.Enum_PrintMode.U_BorrowerByMonth)
                            '営業日数
                            '選択済ラジオボタンのクリア
                            ClearRadioButton(Me.tlp012LST010F010)
                            lbl044LST010F010.Text = lbl034LST010F010.Text '利用目的ラベル
                            lbl046LST010F010.Text = lbl031LST010F010.Text '利用日数ラベル
                            'Windowsのバグを考慮
                            rdo042LST010F010.Checked = False
                        ' This mode clears both panels, so the shared radio button is the only
                        ' selection left, and its own text becomes the purpose label.
                        Case CInt(clsLST010F010.Enum_PrintMode.Stat_OnBusiness)
                            '個別設定
                            '選択済ラジオボタンのクリア
                            ClearRadioButton(Me.tlp012LST010F010)
                            ClearRadioButton(Me.tlp025LST010F010)
                            lbl044LST010F010.Text = rdo042LST010F010.Text '利用目的ラベル
                            lbl046LST010F010.Text = Nothing '利用日数ラベル
                        ' For an unrecognised print type the mode becomes None, so the definition
                        ' load below is skipped and the labels stay blank.
                        Case Else
                            pPrintMode = clsLST010F010.Enum_PrintMode.None
                            lbl044LST010F010.Text = Nothing '利用目的ラベル
                            lbl046LST010F010.Text = Nothing '利用日数ラベル
                    End Select

                    If pPrintMode <> clsLST010F010.Enum_PrintMode.None Then
                        ' True asks for the stored record ending in "11" first, falling back to
                        ' the one ending in "10".
                        SetControlValueFromDefinition(True)
                    End If

                ' Update locks the search and mode controls and the close button, while the
                ' individual-setting area stays enabled from the baseline so it can be edited.
                Case Enum_Event.Update
                    btn004LST000F010.Enabled = False    '印刷ボタン
                    btn005LST000F010.Enabled = False    '設定クリアボタン
                    btn006LST000F010.Enabled = False    '並び替えボタン
                    btn007LST000F010.Enabled = False    'CSV出力ボタン
                    btn008LST000F010.Enabled = False    '閉じるボタン
                    cmb003LST010F010.Enabled = False    '対象物List
                    dte007LST010F010.Enabled = False    '貸出日From
                    dte009LST010F010.Enabled = False    '貸出日To
                    chk011LST010F010.Enabled = False    'ゼロ行出力
                    rdo021LST010F010.Enabled = False    '年度別
                    rdo023LST010F010.Enabled = False    '月度別
                    rdo033LST010F010.Enabled = False    '件数
                    rdo035LST010F010.Enabled = False    '延べ日数
                    dte039LST010F010.Enabled = False    '利用日数From
                    dte041LST010F010.Enabled = False    '利用日数To
                    rdo042LST010F010.Enabled = False    '共通
                    btn047LST010F010.Enabled = False    '個別設定ボタン

                ' Cancel locks the individual-setting area again and puts back the values saved in
                ' datDefinitionBefore.
                Case Enum_Event.Cancel
                    btn048LST010F010.Enabled = False    '台帳出力ボタン
                    btn049LST010F010.Enabled = False    '保存ボタン
                    btn050LST010F010.Enabled = False    '復元ボタン
                    txt051LST010F010.Enabled = False    '台帳タイトル
                    cmb053LST010F010.Enabled = False    'ゼロ行出力
                    cmb056LST010F010.Enabled = False    '用途表示
                    cmb059LST010F010.Enabled = False    '並び順
                    txt062LST010F010.Enabled = False    'Excelテンプレートファイル名
                    btn063LST010F010.Enabled = False    '参照ボタン
                    cmb065LST010F010.Enabled = False    'シート名

                    ' The sheet list is rebound before its Text is set, so the saved sheet name
                    ' can match an item in the list.
                    cmb065LST010F010.DataSource = dtSheetNmCmbData
                    '保存済のデータをセット
                    With datDefinitionBefore
                        txt051LST010F010.Text = .LEDGERSHEET_TITLE  '台帳タイトル
                        cmb053LST010F010.Text = .ZEROLINE_DSP       'ゼロ行出力
                        cmb056LST010F010.Text = .RNM_DSP            '用途表示
                        cmb059LST010F010.Text = .DSPORDER           '並び順
                        txt062LST010F010.Text = .FILE_NM            'Excelテンプレートファイル名
                        cmb065LST010F010.Text = .SHEET_NM           'シート名
                    End With

                ' Any other event only locks the individual-setting area, without changing the
                ' values or the mode.
                Case Else
                    btn048LST010F010.Enabled = False    '台帳出力ボタン
                    btn049LST010F010.Enabled = False    '保存ボタン
                    btn050LST010F010.Enabled = False    '復元ボタン
                    txt051LST010F010.Enabled = False    '台帳タイトル
                    cmb053LST010F010.Enabled = False    'ゼロ行出力
                    cmb056LST010F010.Enabled = False    '用途表示
                    cmb059LST010F010.Enabled = False    '並び順
                    txt062LST010F010.Enabled = False    'Excelテンプレートファイル名
                    btn063LST010F010.Enabled = False    '参照ボタン
                    cmb065LST010F010.Enabled = False    'シート名
            End Select
            ' Whichever event ran, a checked shared radio button leaves the CSV button disabled.
            If rdo042LST010F010.Checked = True Then
                btn007LST000F010.Enabled = False    'CSV出力ボタンは常時使用不能とする。
            End If
        Catch ex As Exception
            ' Throw without an argument rethrows the exception with its original stack trace.
            Throw
        End Try
    End Sub
#End Region

#Region "表選択クリア"
    '**************************************
    '** 表選択クリア
    '**************************************
    Private Sub ClearRadioButton(ByVal tlp As TableLayoutPanel)
        log(clsSysMst.logLevel.logDBG, "ClearRadioButton", "表選択クリア Start")
        Try
            Dim ctl As Control
            'テーブルレイアウトパネル内の継承元が"RadioButton"のコントロールを判定し、
            'ラジオボタンであれば、チェクすべてのチェック状態を解除する
            For Each ctl In tlp.Controls
                If TypeOf ctl Is BT_RadioButton Then
                    CType(ctl, RadioButton).Checked = False
                End If
            Next
            lbl044LST010F010.Text = Nothing '利用目的ラベル
            lbl046LST010F010.Text = Nothing '利用日数ラベル

        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "統計定義マスタ取得及びコントロール設定処理"
    ''' <summary>
    ''' The individual-setting controls are reset to their defaults (title empty, zero-line "0",
    ''' usage display "1", order "1"), and then one definition record is chosen and loaded. With
    ''' pbPriorToDefault True, a record ending in "11" wins over one ending in "10", and at least
    ''' one of them must exist. With False, a "10" record is required. When the check fails, or the
    ''' template file name is rejected, the method returns False after a message, and the controls
    ''' keep those defaults.
    ''' </summary>
    Private Function SetControlValueFromDefinition(ByVal pbPriorToDefault As Boolean) As Boolean
        log(clsSysMst.logLevel.logDBG, "SetControlValueFromDefinition", "統計定義マスタ取得及びコントロール設定処理 Start")
        Dim objDefinitionList As ArrayList = Nothing
        Dim objDefinitionFromMaster As datLST010F010_STATISTICS_DEFINITION = Nothing
        Dim objDefinitionFromMasterDefault As datLST010F010_STATISTICS_DEFINITION = Nothing

        Try
            With datDefinitionSave
                'コントロールの初期化
                txt051LST010F010.Text = Nothing         '台帳タイトル
                cmb053LST010F010.Text = 0.ToString      'ゼロ行出力
                cmb056LST010F010.Text = 1.ToString      '用途表示
                cmb059LST010F010.Text = 1.ToString      '並び順
                txt062LST010F010.Text = Nothing         'Excelテンプレートファイル名
                ' The sheet list is emptied here, so a failed load below leaves it empty rather
                ' than showing the previous template's sheets.
                cmb065LST010F010.DataSource = Nothing   'シート名
                cmb065LST010F010.setDropDownWidth()
            End With
            '統計定義マスタからデータを取得
            objDefinitionList = _
                GetStatisticsDefinition(PrefixDefinitionCd(pPrintMode))

            objDefinitionFromMaster = New datLST010F010_STATISTICS_DEFINITION
            objDefinitionFromMasterDefault = New datLST010F010_STATISTICS_DEFINITION
            Dim findind As Boolean = False '初期表示以外の際の個別設定検知フラグ
            Dim findindDef As Boolean = False '初期表示の際の個別設定検知フラグ
            ' An empty list leaves both flags False, which leads to the not-found message below.
            If objDefinitionList.Count > 0 Then
                'データを選択
                For i As Integer = 0 To objDefinitionList.Count - 1
                    ' The code is matched as text on its last two digits. With a prefix of "12",
                    ' for example, 1210 takes this branch and 1211 the next. If several codes
                    ' match, the last one in the list wins.
                    If CType(objDefinitionList(i), datLST010F010_STATISTICS_DEFINITION).DEFINITION_CD.ToString.EndsWith("10") = True Then
                        '初期表示データ(10で終わるデータはSTM940Bで初期データが格納される)
                        objDefinitionFromMaster = CType(objDefinitionList(i), datLST010F010_STATISTICS_DEFINITION)
                        findind = True
                    ElseIf CType(objDefinitionList(i), datLST010F010_STATISTICS_DEFINITION).DEFINITION_CD.ToString.EndsWith("11") = True Then
                        objDefinitionFromMasterDefault = CType(objDefinitionList(i), datLST010F010_STATISTICS_DEFINITION)
                        findindDef = True
                    End If
                Next
            End If

            ' Trace with pbPriorToDefault True and only a "10" record found: the first test fails
            ' because findind is True, and the second fails because findindDef is False. The Else
            ' branch then loads the "10" record.
            If (pbPriorToDefault = True AndAlso findind = False And findindDef = False) OrElse
                (pbPriorToDefault = False AndAlso findind = False) Then
                showMsg("E0015", {"統計定義マスタ", Nothing})
                Return False
            ElseIf pbPriorToDefault = True AndAlso findindDef = True Then
                '共通でのデータが存在する場合
                datDefinitionSave = objDefinitionFromMasterDefault
            Else
                ' datDefinitionSave now refers to the chosen record object itself, so a later
                ' GetIndividualData(datDefinitionSave) writes the screen values into this same
                ' object.
                datDefinitionSave = objDefinitionFromMaster
            End If

            ' The stored file name goes through GetFileNmForStatistics before the sheet names are
            ' read. If the sheet combo fails, datDefinitionSave is already replaced while the
            ' controls still hold the defaults.
            If SetSheetCombo(cliLST010F010.GetFileNmForStatistics(Me, datDefinitionSave.FILE_NM, True)) = False Then
                Return False
            End If

            '個別設定データをコントロールに格納
            With datDefinitionSave
                ' The combo is already filled at this point, so the sheet name text can select its
                ' item.
                txt051LST010F010.Text = .LEDGERSHEET_TITLE      '台帳タイトル
                cmb053LST010F010.Text = .ZEROLINE_DSP           'ゼロ行出力
                cmb056LST010F010.Text = .RNM_DSP                '用途表示
                cmb059LST010F010.Text = .DSPORDER               '並び順
                txt062LST010F010.Text = .FILE_NM                'Excelテンプレートファイル名
                cmb065LST010F010.Text = .SHEET_NM               'シート名
            End With
            Return True
        Catch ex As Exception
            Throw
        Finally
            ' Only the local variables are cleared here; datDefinitionSave still holds the chosen
            ' record.
            objDefinitionList = Nothing
            objDefinitionFromMaster = Nothing
            objDefinitionFromMasterDefault = Nothing
        End Try
    End Function
#End Region

#Region "シート名設定処理"
    ''' <summary>
    ''' The file name is checked first, and the check returns a message ID and parameters for
    ''' showMsg. The sheet names are then read into a one-column table that starts with a blank row.
    ''' For a workbook with sheets A and B, the combo lists "", "A" and "B".
    ''' </summary>
    Private Function SetSheetCombo(ByVal pFilename As String) As Boolean
        log(clsSysMst.logLevel.logDBG, "SetSheetCombo", "シート名設定処理 Start")
        Dim lArray As ArrayList = Nothing
        Dim dtComboData As New DataTable
        Dim dtRow As DataRow
        Dim msgID As String
        Dim msgParam() As String
        Try
            'ファイル名のチェック
            msgID = Nothing
            msgParam = Nothing
            ' On a rejected name the method returns before touching the combo, so the list bound
            ' earlier stays as it was.
            If cliExcelFunc.chkFileName(pFilename, msgID, msgParam) = False Then
                showMsg(msgID, msgParam)
                Return False
            End If
            cmb065LST010F010.DataSource = Nothing
            cmb065LST010F010.setDropDownWidth()

            'ファイル名より、シート名リストを取得する
            lArray = cliExcelFunc.getSheetNames(pFilename)

            'シート名のコンボのデータセット
            dtComboData.Columns.Add(CST_COL_SHEETNM, GetType(String))

            'データテーブルに空行追加
            dtRow = dtComboData.NewRow
            ' The blank first row lets the user pick no sheet, and lets an empty stored sheet name
            ' match an item.
            dtRow(0) = String.Empty
            dtComboData.Rows.Add(dtRow)

            'シート名リストをテーブルに格納
            For i As Integer = 0 To lArray.Count - 1
                dtRow = dtComboData.NewRow
                dtRow(0) = lArray(i).ToString()
                dtComboData.Rows.Add(dtRow)
            Next

            ' A copy is bound because dtComboData is disposed in the Finally block, and the combo
            ' keeps using the copy.
            cmb065LST010F010.DataSource = dtComboData.Copy()
            cmb065LST010F010.DisplayMember = CST_COL_SHEETNM
            cmb065LST010F010.ValueMember = CST_COL_SHEETNM
            cmb065LST010F010.setDropDownWidth()

            Return True

        Catch ex As Exception
            Throw
        Finally
            dtRow = Nothing
            lArray = Nothing
            If Not dtComboData Is Nothing Then
                dtComboData.Dispose()
            End If
            dtComboData = Nothing
        End Try
    End Function
#End Region

#Region "個別設定情報取得"
    ''' <summary>
    ''' Without an argument, a new record gets the code of the current mode's prefix plus "11", so
    ''' prefix "12" gives 1211 through CDbl. With an argument, tmpData refers to that same object,
    ''' so the caller's record is overwritten and the new instance from the declaration is dropped.
    ''' In both cases the six screen values, the user ID and the current time are written.
    ''' </summary>
    Private Function GetIndividualData(Optional ByVal pOrigin As datLST010F010_STATISTICS_DEFINITION = Nothing) As datLST010F010_STATISTICS_DEFINITION
        log(clsSysMst.logLevel.logDBG, "GetIndividualData", "個別設定情報取得 Start")
        Dim tmpData As New datLST010F010_STATISTICS_DEFINITION
        Try
            If pOrigin Is Nothing Then
                tmpData.DEFINITION_CD =
                    CDbl(PrefixDefinitionCd(pPrintMode) & "11")
            Else
                tmpData = pOrigin
            End If
            With tmpData
                .LEDGERSHEET_TITLE = txt051LST010F010.Text
                .ZEROLINE_DSP = cmb053LST010F010.Text
                .RNM_DSP = cmb056LST010F010.Text
                .DSPORDER = cmb059LST010F010.Text
                .FILE_NM = txt062LST010F010.Text
                .SHEET_NM = cmb065LST010F010.Text
                .LASTUPDUSER_CD = _userID
                .LASTUPD_DT = Now
            End With
        Catch ex As Exception
            Throw
        End Try
        Return tmpData
    End Function
#End Region

#Region "個別設定情報取得"
    ''' <summary>
    ''' The screen values are compared field by field with datDefinitionBefore, and any one
    ''' difference returns True. Calling GetIndividualData without an argument builds a separate
    ''' object, so datDefinitionSave is not changed. The user and time stamps are left out of the
    ''' comparison because GetIndividualData always sets them anew.
    ''' </summary>
    Private Function IsDifferentIndivisualData() As Boolean
        log(clsSysMst.logLevel.logDBG, "IsDifferentIndivisualData", "個別設定情報取得 Start")
        Dim isDifferent As Boolean = False
        Dim tmpData As datLST010F010_STATISTICS_DEFINITION
        Try
            '画面上の値を取得
            tmpData = GetIndividualData()
            With tmpData
                If datDefinitionBefore.LEDGERSHEET_TITLE <> .LEDGERSHEET_TITLE OrElse
                    datDefinitionBefore.ZEROLINE_DSP <> .ZEROLINE_DSP OrElse
                    datDefinitionBefore.RNM_DSP <> .RNM_DSP OrElse
                    datDefinitionBefore.DSPORDER <> .DSPORDER OrElse
                    datDefinitionBefore.FILE_NM <> .FILE_NM OrElse
                    datDefinitionBefore.SHEET_NM <> .SHEET_NM Then

                    isDifferent = True
                End If
            End With

        Catch ex As Exception
            Throw
        Finally
            tmpData = Nothing
        End Try
        Return isDifferent
    End Function
#End Region

#Region "出力条件のチェック"
    ''' <summary>
    ''' The checks do not stop at the first problem; each one adds to the shared error list. The
    ''' result depends only on getErrCount afterwards, so the Boolean that ChkIndividualData returns
    ''' is not needed here. With any error, nextErrForm runs and the method returns False.
    ''' </summary>
    Private Function ChkPrintCondition() As Boolean
        log(clsSysMst.logLevel.logDBG, "ChkPrintCondition", "出力条件のチェック Start")

        Try
            Select Case pPrintMode
                ' In this mode only the usage-day range is checked, with its own labels.
                Case clsLST010F010.Enum_PrintMode.Stat_OnBusiness
                    '共通
                    '利用日数
                    ChkPrintConditionDate(lbl038LST010F010.Text, lbl037LST010F010.Text,
                        dte039LST010F010, dte041LST010F010)
                Case Else
                    ' The target-item requirement and the lending-date range apply to every mode
                    ' except Stat_OnBusiness, which checks only the usage-day range.
                    If String.IsNullOrEmpty(cmb003LST010F010.Text) Then
                        addErrList("E0001", Me.cmb003LST010F010.Name, lbl002LST010F010.Text, Nothing)
                    End If
                    '日付(範囲指定)
                    ChkPrintConditionDate(lbl006LST010F010.Text, lbl005LST010F010.Text,
                        dte007LST010F010, dte009LST010F010)
            End Select

            '個別設定項目のチェック
            ChkIndividualData()

            'エラーリストは存在するか
            If Me.getErrCount() > 0 Then
                nextErrForm()
                Return False
            End If

            '正常終了
            Return True

        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "出力条件（日付）のチェック"
    ''' <summary>
    ''' Both ends are required, and the order is checked only when both have text. A From date later
    ''' than the To date is reported once, on the From control. The message texts are built by
    ''' putting the caller's labels in place of the REP_STR_DATE and REP_STR_INTERVAL placeholders.
    ''' </summary>
    Private Sub ChkPrintConditionDate(ByVal pDateText As String, ByVal pIntervalText As String, ByRef pDteFrom As BT_Date, ByRef pDteTo As BT_Date)
        log(clsSysMst.logLevel.logDBG, "ChkPrintConditionDate", "出力条件（日付）のチェック Start")
        Try
            '開始日　必須チェック
            If pDteFrom.Text = Nothing Then
                addErrList("E0001", pDteFrom.Name,
                    MSG_PRM_FROM.Replace(REP_STR_DATE, pDateText), Nothing)
            End If
            '終了日　必須チェック
            If pDteTo.Text = Nothing Then
                addErrList("E0001", pDteTo.Name,
                    MSG_PRM_TO.Replace(REP_STR_DATE, pDateText), Nothing)
            End If
            '両方入力されていれば整合性チェックをする
            If (String.IsNullOrEmpty(pDteFrom.Text) = False) AndAlso (String.IsNullOrEmpty(pDteTo.Text) = False) Then
                ' The comparison uses DateValue rather than the text, so the dates are compared by
                ' value and not by their text format.
                If pDteFrom.DateValue > pDteTo.DateValue Then
                    addErrList("E0003", pDteFrom.Name,
                               MSG_PRM_FROM_TO.Replace(REP_STR_DATE, pDateText), _
                               {MSG_PRM_DATE_COMP.Replace(REP_STR_DATE, pDateText).Replace(REP_STR_INTERVAL, pIntervalText), _
                                "出力", _
                                Nothing})
                End If
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "個別設定情報のチェック"
    ''' <summary>
    ''' The title, zero-line, usage-display and order settings are required. The template file name
    ''' is optional, but when one is given it goes through GetFileNmForStatistics and the file name
    ''' check, and that check's own message ID and parameters are reported. Any failed check makes
    ''' the method return False, and every failure is also added to the error list.
    ''' </summary>
    Private Function ChkIndividualData() As Boolean
        log(clsSysMst.logLevel.logDBG, "ChkIndividualData", "個別設定情報のチェック Start")
        Dim outFlg As Boolean = True
        Try
            '台帳タイトル必須チェック
            If String.IsNullOrEmpty(txt051LST010F010.Text) Then
                addErrList("E0001", txt051LST010F010.Name, CST_CSV_TITLE, Nothing)
                outFlg = False
            End If
            'ゼロ行出力必須チェック
            If String.IsNullOrEmpty(cmb053LST010F010.Text) Then
                addErrList("E0001", cmb053LST010F010.Name, lbl052LST010F010.Text.Trim, Nothing)
                outFlg = False
            End If
            '用途表示必須チェック
            If String.IsNullOrEmpty(cmb056LST010F010.Text) Then
                addErrList("E0001", cmb056LST010F010.Name, lbl055LST010F010.Text.Trim, Nothing)
                outFlg = False
            End If
            '並び順必須チェック
            If String.IsNullOrEmpty(cmb059LST010F010.Text) Then
                addErrList("E0001", cmb059LST010F010.Name, lbl058LST010F010.Text.Trim, Nothing)
                outFlg = False
            End If
            'Excelテンプレートファイル名フォーマットチェック
            If String.IsNullOrEmpty(txt062LST010F010.Text) = False Then
                Dim tmpMsgID As String = Nothing
                Dim tmpMsgPara() As String = Nothing
                If cliExcelFunc.chkFileName(cliLST010F010.GetFileNmForStatistics(Me, txt062LST010F010.Text, True), tmpMsgID, tmpMsgPara) = False Then
                    addErrList(tmpMsgID, txt062LST010F010.Name, lbl061LST010F010.Text, tmpMsgPara)
                    outFlg = False
                End If
            End If

        Catch ex As Exception
            Throw
        End Try
        Return outFlg
    End Function
#End Region

#Region "統計定義の更新"
    ''' <summary>
    ''' When the saved record has no code, or a code of 0, a new record is built from the screen.
    ''' Otherwise the loaded record object is overwritten in place. Either way the code is then
    ''' forced to the prefix plus "11", so a loaded "10" record such as 1210 is saved as 1211. The
    ''' result of the one-argument overload is passed back as it is.
    ''' </summary>
    Private Function UpdStatisticsDefinition() As Boolean
        log(clsSysMst.logLevel.logDBG, "UpdStatisticsDefinition", "統計定義の更新 Start")
        Dim retBln As Boolean = False
        Try
            'データが空の場合、保存しようとしているデータは取得したものでないため、新規追加する
            If String.IsNullOrEmpty(datDefinitionSave.DEFINITION_CD.ToString) OrElse
                datDefinitionSave.DEFINITION_CD = 0 Then
                '初期表示からのデータをそのまま追加
                datDefinitionSave = GetIndividualData()
            Else
                datDefinitionSave = GetIndividualData(datDefinitionSave)
            End If
            '区分コードは固定であり追加時は、先頭2桁+"11"
            datDefinitionSave.DEFINITION_CD = CDbl(PrefixDefinitionCd(pPrintMode) & "11")
            If UpdStatisticsDefinition(datDefinitionSave) = True Then
                retBln = True
            Else
                retBln = False
            End If
        Catch ex As Exception
            Throw
        End Try
        Return retBln
    End Function

#End Region

#Region "統計データ取得"
    ''' <summary>
    ''' The two lists are recreated on each call, so results from an earlier run do not pile up.
    ''' CreateArrayYoko, CreateArrayTate and SetCountToTate run in that order, and each needs the
    ''' step before it to succeed. Exit Function returns the function's default value, False, so any
    ''' failing step ends the method with False.
    ''' </summary>
    Private Function GetStatisticsData() As Boolean
        log(clsSysMst.logLevel.logDBG, "GetStatisticsData", "統計データ取得 Start")
        Dim retBln As Boolean = False
        Try
            '表示対象データを保持する領域を生成
            '縦軸（一覧の横軸に表示する用途、貸出目的のデータ＝貸出目的で検索したデータ）
            '横軸（一覧の縦軸に表示するデータ＝貸出日で検索したデータの日付）
            'データセット用配列を生成
            cliTate = New List(Of clsLST010F010.clsTate)
            cliYoko = New List(Of clsLST010F010.clsYoko)

            '縦軸（一覧の横軸に表示する用途、貸出目的のデータ）を呼び出し、配列にセット
            If CreateArrayYoko() = False Then
                Exit Function
            End If
            '横軸（一覧の縦軸に表示するデータ）を呼び出し、配列にセット
            If CreateArrayTate() = False Then
                Exit Function
            End If

            '共通データを統計配列にセット
            If SetCountToTate() = False Then
                Exit Function
            End If
            Return True
        Catch ex As Exception
            Throw
        End Try
        Return retBln
    End Function

#End Region

#Region "貸出目的の取得"
    ''' <summary>
    ''' The returned table always has the two columns LENDAIM_CD and LENDAIM_NM. The short name is
    ''' used only when pbDspAbbreviatedNm is True and the usage-display combo reads "1"; with True
    ''' and "0", for example, the full name is used. When the master list is empty or Nothing, a
    ''' message is shown and an empty table is returned.
    ''' </summary>
    Private Function GetLendAim(ByVal pbDspAbbreviatedNm As Boolean) As DataTable
        log(clsSysMst.logLevel.logDBG, "GetLendAim", "貸出目的の取得 Start")
        Dim retTable As DataTable = Nothing
        Dim vColumn As String

        Try
            retTable = New DataTable
            'データテーブル作成
            retTable.Columns.Add("LENDAIM_CD", GetType(String))
            retTable.Columns.Add("LENDAIM_NM", GetType(String))
            'クリア
            retTable.Rows.Clear()

            If pbDspAbbreviatedNm = True AndAlso _
                cmb056LST010F010.Text = 1.ToString Then
                '用途表示が有りの場合は略称を表示
                vColumn = "LENDAIM_RNM"
            Else
                '用途表示が無しの場合は名称を表示
                vColumn = "LENDAIM_NM"
            End If

            ' The rows are copied into retTable because the Using block disposes the master table
            ' when it ends.
            Using retTable2 As DataTable = cliLTM_LENDAIM.getLendAimList()

                If retTable2 IsNot Nothing AndAlso retTable2.Rows.Count > 0 Then
                    '貸出目的マスタより取得し、データセット
                    '並び順項目の判定（1:集計順、2:コード順）
                    Using dv As DataView = retTable2.DefaultView
                        ' CDbl raises an exception for empty or non-numeric order text, and the
                        ' Catch block rethrows it. Only the value 2 sorts by code; any other value
                        ' keeps the default view order of the master table.
                        If CDbl(cmb059LST010F010.Text) = 2 Then
                            dv.Sort = "LENDAIM_CD"
                        End If

                        For Each drv As DataRowView In dv
                            Dim rRow As DataRow = retTable.NewRow
                            rRow("LENDAIM_CD") = drv("LENDAIM_CD").ToString
                            rRow("LENDAIM_NM") = drv(vColumn).ToString
                            retTable.Rows.Add(rRow)
                        Next
                    End Using
                Else
                    showMsg("E0015", {"貸出目的マスタ", Nothing})
                    retTable.Rows.Clear()
                End If
            End Using

        Catch ex As Exception
            Throw
        End Try
        Return retTable
    End Function
#End Region

End Class

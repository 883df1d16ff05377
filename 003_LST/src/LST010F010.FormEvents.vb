' Event handlers for a statistics report form that manages its lifecycle, a definition edit cycle
' and four output paths. Load creates the helper objects, fills the combos, defaults both date
' ranges to the previous calendar year and takes an exclusive start status. Shown restores the
' saved values of the controls in LastValueCtl. FormClosing releases the exclusive status and
' saves those values, each only if its flag was set earlier, then drops all references. The
' Update, Initialize, Save and Cancel buttons edit the statistics definition, with pEvent telling
' later handlers which step is active. Preview, print, Excel and CSV each run ChkPrintCondition,
' then fetch data, then write output.
Option Explicit On
Imports XCM.clsConst
Imports XCM.clsSysMst
Imports XSP.clsCom
Imports XSP.clsComboCom
Imports XCM.clsBmp
Imports XSP.clsXTM_USER

Partial Public Class LST010F010
    Inherits LST000F010

#Region "コントロール"
#End Region

#Region "宣言"
    ''' <summary>
    ''' Colour for the labels of required fields; Load applies it to labels 052, 055 and 058.
    ''' </summary>
    Private CR_NEEDFORECOLOR As System.Drawing.Color = CST_REQUIRED_COLOR
    ''' <summary>
    ''' Index 0 holds Nothing, so the five codes sit at indexes 1 to 5.
    ''' </summary>
    Private PrefixDefinitionCd() As String = {Nothing, "80000010", "80000020", "80000030", "80000040", "80000050"}

    '前回指定値保持対象コントロール
    Private LastValueCtl() As String = {"cmb003LST010F010", _
                                        "dte007LST010F010", _
                                        "dte009LST010F010", _
                                        "dte039LST010F010", _
                                        "dte041LST010F010"}

    '定式行追加用
    Private csvCommon() As String = {"SEQ", "PATIENT_NO", "MNGITEM_CD", "MNGITEM_NM", "DIV1_CD", _
                                     "DIV1_NM", "DIV2_CD", "DIV2_NM", "BYOREKI_NO", "SLIP_CD", _
                                     "ISSUE_DT", "EXPECTBACK_DT", "URGEDBACK_DT", "BACK_DT", "BORROWER_CD", _
                                     "TAKER_CD"}
    ''' <summary>
    ''' These four arrays each hold two code/name column pairs. Their names match the Enum_PrintMode
    ''' values chosen by the radio buttons, and each adds to the sixteen names in csvCommon. The
    ''' borrower array uses BORROWER_NM and STAFF_NM rather than a code/name pair.
    ''' </summary>
    Private csv_L_DivByPurpose() As String = {"STAFFDIV_CD", "STAFFDIV_NM", _
                                              "LENDAIM_CD", "LENDAIM_NM"}
    Private csv_L_PurposeByMonth() As String = {"LENDAIM_CD", "LENDAIM_NM", _
                                                "ISSUE_DT_YM", "ISSUE_DT_YM_NM"}
    Private csv_U_DivByMonth() As String = {"STAFFDIV_CD", "STAFFDIV_NM", _
                                            "ISSUE_DT_YM", "ISSUE_DT_YM_NM"}
    Private csv_U_BorrowerByMonth() As String = {"BORROWER_NM", "STAFF_NM", _
                                                 "ISSUE_DT_YM", "ISSUE_DT_YM_NM"}

    '帳票出力中フォームタイトル

    Private pbExclusive As Boolean = False
    '0表示文字列

    'シート名コンボ表示データ

    Private pbLoadlastValue As Boolean = False
#End Region

    ''' <summary>
    ''' InitializeComponent only builds the designer controls; all other setup waits for the Load
    ''' event.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Locadイベント"

    ''' <summary>
    ''' The order of steps matters here. Helpers are created first, then the control style is set,
    ''' the combos are filled and the defaults are written. The exclusive start status is taken
    ''' last. Any failure sets the cancel flag and ends the form through EndProc.
    ''' </summary>
    Private Sub LST010F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        log(XCM.clsSysMst.logLevel.logDBG, "LST010F010_Load", "画面ロード Start")

        Try
            Dim lastYear As Integer
            Dim dtmDefaultFrom As DateTime
            Dim dtmDefaultTo As DateTime

            'クラスインスタンス化
            cliCom = New XSP.clsCom
            cliCombo = New XSP.clsComboCom
            cliExcelFunc = New XSP.clsExcelFunc
            cliLTM_LENDAIM = New XSP.clsLTM_LENDAIM
            cliLTM_MNGITEM = New XSP.clsLTM_MNGITEM
            cliXTM_STAFFDIV = New XSP.clsXTM_STAFFDIV
            cliXTM_STAFF = New XSP.clsXTM_STAFF
            cliLST010F010 = New clsLST010F010
            cliBmp = New XCM.clsBmp
            ' These lists start empty. cliTate is the list later passed to PutExcel and
            ' ExePutExcel.
            cliTate = New List(Of clsLST010F010.clsTate)
            cliYoko = New List(Of clsLST010F010.clsYoko)
            cliXTM_USER = New XSP.clsXTM_USER

            ' datDefinitionBefore is replaced by a snapshot when Update is clicked. Both objects
            ' are released at close.
            datDefinitionSave = New datLST010F010_STATISTICS_DEFINITION
            datDefinitionBefore = New datLST010F010_STATISTICS_DEFINITION
            ' This starts as an empty table. After Update it may point at the sheet combo's own
            ' DataSource.
            dtSheetNmCmbData = New DataTable()

            '取込ボタンイメージ設定
            btn063LST010F010.Image = CType(cliBmp.getBmp(XCM.clsBmp.Enum_BmpType.IMP), Image)

            '必須ラベルの文字色設定
            lbl052LST010F010.ForeColor = CR_NEEDFORECOLOR
            lbl055LST010F010.ForeColor = CR_NEEDFORECOLOR
            lbl058LST010F010.ForeColor = CR_NEEDFORECOLOR

            ' pEvent is set before SetControlStyle, so the style call sees the Initialize state
            ' with no print mode selected.
            pEvent = Enum_Event.Initialize
            SetControlStyle(pEvent, clsLST010F010.Enum_PrintMode.None)

            With cliCombo
                ' A database connection is opened only for the management item combo, and the
                ' Using block closes it. The other combos are filled by local helpers without a
                ' connection.
                Using dbCtl As New XCM.clsDB(ctlConfigData, False)
                    cmb003LST010F010.DataSource = .getCombo(dbCtl, XSP.clsComboCom.Enum_ComboType.MNGITEM)
                End Using
                cmb053LST010F010.DataSource = getDspZeroRow()
                cmb056LST010F010.DataSource = getDspZeroRow()
                cmb059LST010F010.DataSource = getImpDsporder()
            End With
            ' The sheet name combo stays empty until a template file is chosen through the dialog
            ' or validated in Update mode.
            cmb065LST010F010.DataSource = Nothing

            'コンボボックスの幅を設定
            cmb003LST010F010.setDropDownWidth()
            cmb053LST010F010.setDropDownWidth()
            cmb056LST010F010.setDropDownWidth()
            cmb059LST010F010.setDropDownWidth()
            cmb065LST010F010.setDropDownWidth()
            '前年度１月１日から12月31日を取得
            lastYear = CInt(Now.ToString(CST_FMT_YYYY)) - 1
            ' With current year Y, the range runs from January 1 to December 31 of year Y-1. The
            ' year comes from Now formatted with CST_FMT_YYYY.
            dtmDefaultFrom = DateSerial(lastYear, 1, 1)
            dtmDefaultTo = DateSerial(lastYear, 12, 31)

            '各統計条件にデフォルトセット
            dte007LST010F010.DateValue = dtmDefaultFrom
            dte009LST010F010.DateValue = dtmDefaultTo
            ' The second date pair gets the same defaults. All four date controls are in
            ' LastValueCtl, so Shown may overwrite these values with the last saved ones.
            dte039LST010F010.DateValue = dtmDefaultFrom
            dte041LST010F010.DateValue = dtmDefaultTo
            'クリア
            dtmDefaultFrom = Nothing
            dtmDefaultTo = Nothing

            '0表示文字列　環境マスタから取得
            pRepZeroChr = CStr(ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.REP_ZERO_CHR))


            '排他制御
            If Not setStartStatus(True) Then
                ' If the start status cannot be taken, pbExclusive stays False. FormClosing then
                ' skips delStartStatus for a status this form never held.
                setCancelFlg(True)
                EndProc()
                Exit Sub
            End If
            ' This is set only after setStartStatus succeeds and is the last step of Load, so the
            ' exception path can never leave it True.
            pbExclusive = True

        Catch ex As Exception

            ' An exception anywhere in Load cancels and ends the form, just like a failed
            ' exclusive check.
            ErrorProc(ex, True)
            setCancelFlg(True)
            EndProc()

        End Try

    End Sub
#End Region


#Region "Shownイベント"
    Private Sub LST010F010_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        log(XCM.clsSysMst.logLevel.logDBG, "LST010F010_Shown", "フォームが開いた時 Start")

        Try
            '保持された前回の値を呼ぶ
            LoadLastValue(LastValueCtl, Nothing)
            ' The flag is set only after a successful restore. If LoadLastValue throws,
            ' FormClosing will not save the controls' current values as last values.
            pbLoadlastValue = True

        Catch ex As Exception

            ErrorProc(ex, True)
            EndProc()

        End Try

    End Sub

#End Region

#Region "FormClosingイベント"
    Private Sub LST010F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        log(XCM.clsSysMst.logLevel.logDBG, "LST010F010_FormClosing", "フォームを閉じる時 Start")

        Try
            '終了処理
            setCloseFlg()

            '排他フラグオンなら排他解除
            If pbExclusive Then delStartStatus()

            ' Saving uses the same LastValueCtl list as the restore, so both steps cover exactly
            ' the same five controls.
            If pbLoadlastValue Then SaveLastValue(LastValueCtl, Nothing)

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally

            '========================
            'クラスインスタンス破棄
            '========================
            cliCom = Nothing
            ' This sits in Finally, so references are dropped even when releasing the status or
            ' saving values throws.
            cliCombo = Nothing
            cliExcelFunc = Nothing
            cliLTM_LENDAIM = Nothing
            cliLTM_MNGITEM = Nothing
            cliXTM_STAFFDIV = Nothing
            cliXTM_STAFF = Nothing
            cliLST010F010 = Nothing
            cliBmp = Nothing
            cliTate = Nothing
            cliYoko = Nothing
            cliXTM_USER = Nothing
            datDefinitionSave = Nothing
            datDefinitionBefore = Nothing
            If dtSheetNmCmbData IsNot Nothing Then
                dtSheetNmCmbData.Dispose()
            End If

            dtSheetNmCmbData = Nothing
        End Try

    End Sub
#End Region

#Region "帳票選択変更イベント（貸出件数:借用者部門×貸出目的）"
    ''' <summary>
    ''' CheckedChanged fires both on the button being unchecked and on the newly checked one. Both
    ''' log branches write the same text. pEvent becomes PrintModeSelect in either case, but only
    ''' the checked button applies its print mode.
    ''' </summary>
    Private Sub rdo021LST010F010_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdo021LST010F010.CheckedChanged
        Dim rdo As XCM.BT_RadioButton = DirectCast(sender, XCM.BT_RadioButton)

        If rdo.Focused Then
            log(XCM.clsSysMst.logLevel.logDBG, "rdo021LST010F010_CheckedChanged", "帳票選択変更時（貸出件数:借用者部門×貸出目的） Start")
        Else
            log(XCM.clsSysMst.logLevel.logDBG, "rdo021LST010F010_CheckedChanged", "帳票選択変更時（貸出件数:借用者部門×貸出目的） Start")
        End If
        Try
            pEvent = Enum_Event.PrintModeSelect
            ' The unchecked button reaches this test too and skips it, so only one SetControlStyle
            ' call runs per selection change.
            If rdo.Checked Then
                SetControlStyle(pEvent, clsLST010F010.Enum_PrintMode.L_DivByPurpose)
            End If


        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub
#End Region

#Region "帳票選択変更イベント（貸出件数:貸出目的×貸出月）"
    Private Sub rdo023LST010F010_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdo023LST010F010.CheckedChanged
        Dim rdo As XCM.BT_RadioButton = DirectCast(sender, XCM.BT_RadioButton)

        If rdo.Focused Then
            log(XCM.clsSysMst.logLevel.logDBG, "rdo023LST010F010_CheckedChanged", "帳票選択変更時（貸出件数:貸出目的×貸出月） Start")
        Else
            log(XCM.clsSysMst.logLevel.logDBG, "rdo023LST010F010_CheckedChanged", "帳票選択変更時（貸出件数:貸出目的×貸出月） Start")
        End If
        Try
            pEvent = Enum_Event.PrintModeSelect
            ' Selecting this button applies the L_PurposeByMonth mode.
            If rdo.Checked Then
                SetControlStyle(pEvent, clsLST010F010.Enum_PrintMode.L_PurposeByMonth)
            End If


        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub
#End Region

#Region "帳票選択変更イベント（未返却件数:借用者部門×貸出月）"
    Private Sub rdo033LST010F010_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdo033LST010F010.CheckedChanged
        Dim rdo As XCM.BT_RadioButton = DirectCast(sender, XCM.BT_RadioButton)

        If rdo.Focused Then
            log(XCM.clsSysMst.logLevel.logDBG, "rdo033LST010F010_CheckedChanged", "帳票選択変更時（未返却件数:借用者部門×貸出月） Start")
        Else
            log(XCM.clsSysMst.logLevel.logDBG, "rdo033LST010F010_CheckedChanged", "帳票選択変更時（未返却件数:借用者部門×貸出月） Start")
        End If
        Try
            pEvent = Enum_Event.PrintModeSelect
            ' Selecting this button applies the U_DivByMonth mode.
            If rdo.Checked Then
                SetControlStyle(pEvent, clsLST010F010.Enum_PrintMode.U_DivByMonth)
            End If


        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub
#End Region

#Region "帳票選択変更イベント（未返却件数:貸出目的×貸出月）"
    Private Sub rdo035LST010F010_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdo035LST010F010.CheckedChanged
        Dim rdo As XCM.BT_RadioButton = DirectCast(sender, XCM.BT_RadioButton)

        If rdo.Focused Then
            log(XCM.clsSysMst.logLevel.logDBG, "rdo035LST010F010_CheckedChanged", "帳票選択変更時（未返却件数:貸出目的×貸出月） Start")
        Else
            log(XCM.clsSysMst.logLevel.logDBG, "rdo035LST010F010_CheckedChanged", "帳票選択変更時（未返却件数:貸出目的×貸出月） Start")
        End If
        Try

            pEvent = Enum_Event.PrintModeSelect
            ' This button is mapped to the U_BorrowerByMonth print mode.
            If rdo.Checked Then
                SetControlStyle(pEvent, clsLST010F010.Enum_PrintMode.U_BorrowerByMonth)
            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try


    End Sub
#End Region

#Region "帳票選択変更イベント（業務量統計）"
    Private Sub rdo042LST010F010_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdo042LST010F010.CheckedChanged
        Dim rdo As XCM.BT_RadioButton = DirectCast(sender, XCM.BT_RadioButton)

        If rdo.Focused Then
            log(XCM.clsSysMst.logLevel.logDBG, "rdo042LST010F010_CheckedChanged", "帳票選択変更時（業務量統計） Start")
        Else
            log(XCM.clsSysMst.logLevel.logDBG, "rdo042LST010F010_CheckedChanged", "帳票選択変更時（業務量統計） Start")
        End If


        Try
            pEvent = Enum_Event.PrintModeSelect
            ' Selecting this button applies the Stat_OnBusiness mode.
            If rdo.Checked Then
                SetControlStyle(pEvent, clsLST010F010.Enum_PrintMode.Stat_OnBusiness)
            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try


    End Sub
#End Region

#Region "修正ボタンクリックイベント"
    Private Sub btn047LST010F010_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn047LST010F010.Click

        log(XCM.clsSysMst.logLevel.logDBG, "btn047LST010F010_Click", "修正ボタンクリック時 Start")


        Try

            Me.Cursor = Cursors.WaitCursor
            pEvent = Enum_Event.Update
            ' The controls switch to edit mode first. Then the definition as currently shown is
            ' saved to datDefinitionBefore as the pre-edit state, which the Initialize and Cancel
            ' handlers use through IsDifferentIndivisualData.
            SetControlStyle(pEvent, clsLST010F010.Enum_PrintMode.None)

            '編集前データ保持
            datDefinitionBefore = GetIndividualData(Nothing)
            'シート名コンボデータ保持
            If cmb065LST010F010.DataSource Is Nothing Then
                dtSheetNmCmbData = Nothing
            Else
                ' The cast keeps a reference to the combo's DataTable, not a copy, so later
                ' changes to that table show up here.
                dtSheetNmCmbData = CType(cmb065LST010F010.DataSource, DataTable)
            End If

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub
#End Region

#Region "初期化ボタンクリックイベント"

    Private Sub btn048LST010F010_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn048LST010F010.Click

        log(XCM.clsSysMst.logLevel.logDBG, "btn048LST010F010_Click", "初期化ボタンクリック時 Start")

        Try
            Me.Cursor = Cursors.WaitCursor
            pEvent = Enum_Event.Initialize

            ' If the user answers No, the handler leaves before resetting anything. pEvent is
            ' already Initialize by then, and Finally still restores the cursor.
            If IsDifferentIndivisualData() Then
                If Me.confMsg("Q0001", New String() {"内容が変更されています。初期化しても", Nothing}) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            'タグによる設定
            SetControlValueFromDefinition(False)

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub
#End Region

#Region "保存ボタンクリックイベント"
    Private Sub btn049LST010F010_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn049LST010F010.Click

        log(XCM.clsSysMst.logLevel.logDBG, "btn049LST010F010_Click", "保存ボタンクリック時 Start")

        Try
            Me.Cursor = Cursors.WaitCursor
            ' pEvent becomes Save before ValidateChildren runs. Because of that, the template
            ' box's Validated handler, which acts only in Update mode, does not rebuild the sheet
            ' combo during this check.
            pEvent = Enum_Event.Save

            '入力チェック
            If Not ValidateChildren() Then
                Exit Sub
            End If

            '個別情報チェック
            If Not ChkIndividualData() Then
                '個別入力タブに遷移
                Call nextErrForm()
                ' After any failed check, the form stays in edit style with pEvent left as Save.
                ' SetControlStyle runs only when all three steps succeed.
                Exit Sub
            End If
            '保存処理
            If Not UpdStatisticsDefinition() Then
                ' A failed save shows message E0013 and keeps the edit state, so the user can try
                ' again.
                Call showMsg("E0013", New String() {"保存", Nothing})
                Exit Sub
            End If

            SetControlStyle(pEvent, clsLST010F010.Enum_PrintMode.None)

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally
            Me.Cursor = Cursors.Default
        End Try


    End Sub
#End Region

#Region "取消ボタンクリックイベント"

    Private Sub btn050LST010F010_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn050LST010F010.Click

        log(XCM.clsSysMst.logLevel.logDBG, "btn050LST010F010_Click", "取消ボタンクリック時 Start")

        Try
            Me.Cursor = Cursors.WaitCursor
            pEvent = Enum_Event.Cancel

            ' Cancel uses the same change check as Initialize. Confirming it returns the controls
            ' to the non-edit style without saving.
            If IsDifferentIndivisualData() Then
                If Me.confMsg("Q0001", New String() {"内容が変更されています。取消しても", Nothing}) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            SetControlStyle(pEvent, clsLST010F010.Enum_PrintMode.None)

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub
#End Region

#Region "テンプレートファイル参照"
    Private Sub btn063LST010F010_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn063LST010F010.Click
        log(XCM.clsSysMst.logLevel.logDBG, "btn063LST010F010_Click", "テンプレートファイルダイアログクリック時 Start")

        Try
            Dim pPath As String
            Me.Cursor = Cursors.WaitCursor
            ' The current text is converted with the True flag to build the dialog's starting
            ' path. The chosen path is converted back with False before it is stored in the text
            ' box.
            pPath = Me.cliCom.getFilePath(cliLST010F010.GetFileNmForStatistics(Me, txt062LST010F010.Text, True), XSP.clsCom.Enum_FileDialogType.INPUT_FILE)
            If Not String.IsNullOrEmpty(pPath) Then
                ' The length check uses the full dialog path, not the converted name that is
                ' actually written to the box.
                If pPath.Length > txt062LST010F010.MaxLength Then
                    '制限を越えてテキストセットするとエラーになるのを回避するため
                    showMsg("E0027", New String() {})
                    Exit Sub
                End If
                txt062LST010F010.Text = cliLST010F010.GetFileNmForStatistics(Me, pPath, False)
                ' The sheet combo is rebuilt from the stored name, converted again with True.
                SetSheetCombo(cliLST010F010.GetFileNmForStatistics(Me, txt062LST010F010.Text, True))
            End If

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "テンプレートファイル名検証後"
    Private Sub txt062LST010F010_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt062LST010F010.Validated
        If DirectCast(sender, XCM.BT_TextBox).CanFocus() Then
            log(XCM.clsSysMst.logLevel.logDBG, "txt062LST010F010_Validated", "テンプレートファイル名検証後 Start")
        Else
            log(XCM.clsSysMst.logLevel.logDBG, "txt062LST010F010_Validated", "テンプレートファイル名検証後 Start")
        End If

        Try
            ' The combo is rebuilt only while editing. If SetSheetCombo returns False, focus goes
            ' back to the text box.
            If pEvent = Enum_Event.Update Then
                If Not SetSheetCombo(cliLST010F010.GetFileNmForStatistics(Me, txt062LST010F010.Text, True)) Then
                    CType(sender, XCM.BT_TextBox).Focus()
                End If
            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region

#Region "プレビューボタンクリックイベント"
    Private Sub btn004LST000F010_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn004LST000F010.Click

        log(XCM.clsSysMst.logLevel.logDBG, "btn004LST000F010_Click", "プレビューボタンクリック時 Start")

        Try

            ' ChkPrintCondition runs before the cursor and status text change, so a failed check
            ' leaves both as they were.
            If Not ChkPrintCondition() Then Exit Sub
            Me.Cursor = Cursors.WaitCursor

            tsl002frmBase.Text = CST_MSG_EXEC_PREVIEW
            ' DoEvents lets the status label repaint before the long data fetch.
            Application.DoEvents()

            If GetStatisticsData() Then
                ' The False argument is for preview. No completion message follows.
                If PutExcel(cliTate, False) Then
                End If
            End If

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally
            tsl002frmBase.Text = Nothing
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#End Region

#Region "印刷ボタンクリックイベント"

    Private Sub btn005LST000F010_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn005LST000F010.Click


        log(XCM.clsSysMst.logLevel.logDBG, "btn005LST000F010_Click", "印刷ボタンクリック時 Start")

        Try
            If Not ChkPrintCondition() Then Exit Sub
            Me.Cursor = Cursors.WaitCursor

            tsl002frmBase.Text = CST_MSG_EXEC_PRINT
            Application.DoEvents()

            If GetStatisticsData() Then

                ' The True argument is for print. The completion message also gets True, while the
                ' Excel path passes False.
                If PutExcel(cliTate, True) Then
                    cliExcelFunc.putCompleateMsg(True)
                End If
            End If

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally
            tsl002frmBase.Text = Nothing
            Me.Cursor = Cursors.Default
        End Try

    End Sub
#End Region

#Region "EXCELボタンクリックイベント"

    Private Sub btn006LST000F010_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn006LST000F010.Click

        log(XCM.clsSysMst.logLevel.logDBG, "btn006LST000F010_Click", "EXCELボタンクリック時 Start")

        Try
            If Not ChkPrintCondition() Then Exit Sub
            Me.Cursor = Cursors.WaitCursor

            tsl002frmBase.Text = CST_MSG_EXEC_EXCEL
            Application.DoEvents()

            If GetStatisticsData() Then
                ' SetVariousInfo fills pPrmShtData, which goes to the exporter with the template
                ' file name and the selected sheet name. The Using block disposes the exporter
                ' after export.
                cliLST010F010.SetVariousInfo(Me, pRepZeroChr, True)
                Using cliLST020E010 As New LST020E010(Me)

                    If cliLST020E010.ExePutExcel(cliLST010F010.pPrmShtData, cliTate _
                                                 , txt062LST010F010.Text, cmb065LST010F010.Text) Then
                        cliExcelFunc.putCompleateMsg(False)
                    End If
                End Using
            End If

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally
            tsl002frmBase.Text = Nothing
            Me.Cursor = Cursors.Default
        End Try

    End Sub
#End Region

#Region "CSV出力ボタンクリックイベント"

    Private Sub btn007LST000F010_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn007LST000F010.Click

        log(XCM.clsSysMst.logLevel.logDBG, "btn007LST000F010_Click", "CSV出力ボタンクリック時 Start")

        Try

            If Not ChkPrintCondition() Then Exit Sub
            Me.Cursor = Cursors.WaitCursor

            tsl002frmBase.Text = CST_MSG_EXEC_CSV

            Application.DoEvents()

            Dim pOutPath As String
            ' If the folder dialog returns no path, the status text is cleared and no data is
            ' fetched. Finally clears the status text again in either case.
            pOutPath = cliCom.getFolderPath(cliCom.getTokeCsvFolder)

            If String.IsNullOrEmpty(pOutPath) Then
                tsl002frmBase.Text = Nothing
                Exit Sub
            End If

            Dim pFileNm As String = GetFileNmForCSV()
            Dim dtData As DataTable = New DataTable

            ' The table is filled only when GetStatisticsDataForCsv succeeds. It is disposed after
            ' the write on the normal path.
            If GetStatisticsDataForCsv(dtData) Then
                If PutCSV(pOutPath, pFileNm, dtData) Then
                End If
            End If

            If dtData IsNot Nothing Then dtData.Dispose()

            dtData = Nothing

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally
            tsl002frmBase.Text = Nothing
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#End Region

#Region "管理物ボタンクリック"

    ''' <summary>
    ''' 管理物ボタンがクリックされた場合の処理を行う
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト情報</param>
    ''' <param name="e">イベント情報</param>
    Private Sub btn66LST010F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn66LST010F010.Click

        ' Logging, error handling and navigation go through the top-level window cast to
        ' XCM.frmBase, not through this form's own members.
        CType(Me.TopLevelControl, XCM.frmBase).log(XCM.clsSysMst.logLevel.logDBG, "btn66LST010F010_Click", "管理物ボタンクリックイベント")

        Try
            Me.Cursor = Cursors.WaitCursor

            frmXSP240F010 = New XSP.XSP240F010
            ' A new XSP240F010 instance is stored in frmXSP240F010 and handed to nextForm each
            ' time the button is clicked.
            CType(Me.TopLevelControl, XCM.frmBase).nextForm(frmXSP240F010)

        Catch ex As Exception
            '例外発生
            CType(Me.TopLevelControl, XCM.frmBase).ErrorProc(ex, True)

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

End Class

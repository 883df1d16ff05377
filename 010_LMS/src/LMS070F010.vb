' Maintains the lending combo master table LTM_LENDCMB, whose rows are keyed by item code,
' division code and combo code, through an entry panel and a filtered grid. Two radio buttons
' switch the key rule. In managed mode the item comes from LTM_MNGITEM and the divisions are '1'
' or '2'. In lending mode the item is fixed to "XX" and the divisions '3' or '4' come from
' LTM_LENDFREEITEM. Save runs ChkData and then UpdLTM_LENDCMB, which does a locked lookup followed
' by an INSERT or UPDATE; delete needs the key to exist in the grid's table and a confirmation.
' After either write the grid is reloaded, refiltered through setDgvRowVisible and reselected. The
' *_tmp fields hold each key field's value at GotFocus, so the Validated handlers only reload
' dependent inputs when the value actually changed.
Imports XCM
Imports XSP

''' <summary>
''' LMS070F010(貸出コンボ)
''' </summary>
''' <remarks></remarks>
Public Class LMS070F010
    Inherits LMS000F010

#Region "メンバ定数"
#End Region

#Region "メンバー変数"
    ''' <summary>親フォームオブジェクト</summary>
    Private pFrm As frmBase
    ''' <summary>管理物マスタクラス</summary>
    Private cliLTM_MNGITEM As clsLTM_MNGITEM = New clsLTM_MNGITEM
    '2013/09/04 画面レイアウト修正 Start
    Private cliGridStyle As clsGridStyle
    ''' <summary>
    ''' Filled once at load by getCmbMngCon with one row per item and filled title (DIV_CD '1' or
    ''' '2', MNGITEM_CD, TITLE); SelDivCD_Mng filters this cached table instead of querying again.
    ''' </summary>
    Private cmbMngData As DataTable = New DataTable()
    ''' <summary>
    ''' Filled at load by getCmbLendCon with the lending-side division rows (DIV_CD '3' or '4', with
    ''' an empty MNGITEM_CD).
    ''' </summary>
    Private cmbLendData As DataTable = New DataTable()
    ''' <summary>
    ''' Staging table whose three string columns are added in Load; SelDivCD_Mng and SelDivCD_Lend
    ''' clear and refill it, then bind a Copy of it to the division combo so the control never holds
    ''' this instance.
    ''' </summary>
    Private comboSorce As DataTable = New DataTable()
    '2013/09/04 画面レイアウト修正 End
    '2013/10/16 項目変更時の変更前の値退避 Start
    Private MngItem_tmp As String
    ''' <summary>
    ''' Division combo text captured at GotFocus or after a grid row is loaded; cmb007's Validated
    ''' handler compares against it and does nothing when the value is unchanged.
    ''' </summary>
    Private Div_CD_tmp As String
    ''' <summary>
    ''' Combo code text captured at GotFocus or after a grid row is loaded; the Validated handler
    ''' compares it ignoring case, width and kana type, so "abc" and full-width "ＡＢＣ" count as
    ''' unchanged.
    ''' </summary>
    Private Cmb_CD_tmp As String
    '2013/10/16 項目変更時の変更前の値退避 End
#End Region

#Region "ヘッダー部 イベント"
    ''' <summary>
    ''' Form_Load
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LMS070F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If the form is already disposed when Load runs, initialisation is skipped entirely.
        If Me.IsDisposed Then
            Exit Sub
        End If

        '2013/10/16 画面ログ出力レベル変更 Start
        log(clsSysMst.logLevel.logDBG, "LMS070F010_Load", "貸出コンボマスタ画面＿初期設定 Start")
        '2013/10/16 画面ログ出力レベル変更 End
        Try

            '親フォーム戻り時の処理を行えるよう親フォームのオブジェクトを保持する
            pFrm = Me.Owner

            '2013/09/04 画面レイアウト修正 Start
            '一覧のレイアウト設定
            cliGridStyle = New clsGridStyle
            ' The grid's height is set up before any data is bound to it.
            cliGridStyle.setGridHeight(dgv017LMS070F010)
            '2013/09/04 画面レイアウト修正 End

            '2013/09/30 貸出管理台帳F010　重複取込み防止対応 Start
            cmbMngData = getCmbMngCon()
            ' Both division lookups are fetched once here, before rdo002 is checked further down,
            ' because checking it raises CheckedChanged and SelDivCD_Mng reads cmbMngData.
            cmbLendData = getCmbLendCon()

            ' These columns must exist before rdo002 is checked below. If that check changes the
            ' state, CheckedChanged runs delInput_rdoSel, then SelDivCD_Mng, which writes into
            ' these three columns.
            comboSorce.Columns.Add("MNGITEM_CD", GetType(String))
            comboSorce.Columns.Add("DIV_CD", GetType(String))
            comboSorce.Columns.Add("TITLE", GetType(String))
            '2013/09/30 貸出管理台帳F010　重複取込み防止対応 End

            '貸出区分マスタ 取得・グリッドへ設定
            dgv017LMS070F010.AutoGenerateColumns = False
            ' Columns are predefined and bind by DataPropertyName, so auto-generation is off. The
            ' DataTable bound here is what setDgvRowVisible, setInput and chkDataCount later cast
            ' DataSource back to.
            dgv017LMS070F010.DataSource = getAllLendCmb()

            '2013.09.06 VisualStudio2012対応 START
            'コンボボックスのドロップダウン幅設定
            cmb003LMS070F010.setDropDownWidth()
            ' Widens the division combo's dropdown the same way as the item combo above.
            cmb007LMS070F010.setDropDownWidth()
            '2013.09.06 VisualStudio2012対応 END

            rdo002LMS070F010.Checked = True

            'レポートIDの設定
            pRepId = clsReportMastFunc.Enum_ReportId.LMS070R010

        Catch ex As Exception
            ' A failure anywhere in setup is reported through ErrorProc, and then CancelProc runs.
            Call ErrorProc(ex, True)

            '終了処理
            Call CancelProc()
        End Try

    End Sub

    ''' <summary>
    ''' Form_Closing
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LMS070F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '2013/10/16 画面ログ出力レベル変更 Start
        log(clsSysMst.logLevel.logDBG, "LMS070F010_FormClosing", "貸出コンボマスタ画面＿閉じる Start")
        '2013/10/16 画面ログ出力レベル変更 End
        Try
            '閉じるフラグをセットする
            setCloseFlg()

            '2013/11/05 親フォーム「閉じる」処理追加 Start 
            pFrm.backForm(False)
            '2013/11/05 親フォーム「閉じる」処理追加 End 
        Catch ex As Exception
            ' An exception from setCloseFlg or from pFrm.backForm is reported here. That includes
            ' a NullReferenceException when the form had no Owner, because pFrm would be Nothing.
            ' The Finally block still runs.
            Call ErrorProc(ex, True)
        Finally
            '2013.9.20 IDispose対応 START
            Me.pFrm = Nothing
            ' Field references are dropped in Finally, so they are released even when the closing
            ' steps above fail.
            Me.cliLTM_MNGITEM = Nothing
            '2013/09/04 画面レイアウト修正 Start
            Me.cliGridStyle = Nothing
            ' The cached lookup tables and the staging table are released together; nothing may
            ' use them after the form starts closing.
            Me.cmbMngData = Nothing
            Me.cmbLendData = Nothing
            Me.comboSorce = Nothing
            '2013/09/04 画面レイアウト修正 End

            Me.MngItem_tmp = Nothing
            Me.Div_CD_tmp = Nothing
            ' The change snapshots are reset along with the data; the grid's DataSource is unbound
            ' last.
            Me.Cmb_CD_tmp = Nothing
            '2013.9.20 IDispose対応 END

            Me.dgv017LMS070F010.DataSource = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 保存ボタンの処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn006LMS000F010_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn006LMS000F010.Click
        '2013/10/16 画面ログ出力レベル変更 Start
        log(clsSysMst.logLevel.logDBG, "btn006LMS000F010_Click", "保存ボタンクリック Start")
        '2013/10/16 画面ログ出力レベル変更 End

        Try
            '保存処理
            Call UpdProc()

        Catch ex As Exception
            ' UpdProc and its helpers rethrow every exception, so this handler is where a save
            ' failure is reported to the user.
            Call ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 貸出コンボ削除ボタンの処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn007LMS000F010_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn007LMS000F010.Click
        '2013/10/16 画面ログ出力レベル変更 Start
        log(clsSysMst.logLevel.logDBG, "btn007LMS000F010_Click", "削除ボタンクリック Start")
        '2013/10/16 画面ログ出力レベル変更 End

        Try
            '削除処理
            Call DelProc()

        Catch ex As Exception
            ' DelProc rethrows its errors, so a delete failure reaches ErrorProc here.
            Call ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 貸出コンボデータグリッド CellDoubleClick
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv017LMS070F010_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv017LMS070F010.CellDoubleClick
        '2013/10/16 画面ログ出力レベル変更 Start
        log(clsSysMst.logLevel.logDBG, "dgv017LMS070F010_CellDoubleClick", "貸出コンボデータグリッドダブルクリック Start")
        '2013/10/16 画面ログ出力レベル変更 End

        Try
            'ヘッダーの場合何もしない。
            If Not (e.RowIndex > -1 AndAlso e.ColumnIndex > -1) Then
                ' Header cells report a row or column index of -1, so a double-click on them loads
                ' nothing.
                Exit Sub
            End If

            '貸出コンボが検索されグリッドに表示されます。
            SelLTM_LENDCMB()

            '2013.09.06 VisualStudio2012対応 START
            'コンボボックスのドロップダウン幅設定
            cmb003LMS070F010.setDropDownWidth()
            '2013.09.06 VisualStudio2012対応 END
            '2013/10/16 項目変更時の変更前の値退避 Start
            Me.MngItem_tmp = cmb003LMS070F010.Text
            ' The snapshots are taken after SelLTM_LENDCMB has filled the fields. This stops the
            ' next Validated events from treating the loaded values as user edits and clearing the
            ' inputs.
            Me.Div_CD_tmp = cmb007LMS070F010.Text
            Me.Cmb_CD_tmp = txt010LMS070F010.Text
            '2013/10/16 項目変更時の変更前の値退避 End
        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 管理物ラジオボタン選択
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdo002LMS070F010_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo002LMS070F010.CheckedChanged
        '2013/10/16 画面ログ出力レベル変更 Start
        log(clsSysMst.logLevel.logDBG, "rdo002LMS070F010_CheckedChanged", "管理物ラジオボタン選択 Start")
        '2013/10/16 画面ログ出力レベル変更 End
        Dim dtbMngItm As New DataTable

        ' The DataTable declared above is not used by this handler.
        Try
            ' CheckedChanged also fires when the button becomes unchecked; only the newly checked
            ' state reconfigures the panel.
            If rdo002LMS070F010.Checked Then
                ' Managed mode re-enables the item combo, which lending mode disables.
                Me.cmb003LMS070F010.Enabled = True

                '2013.09.06 VisualStudio2012対応 START
                cmb003LMS070F010.DisplayMember = "MNGITEM_CD"
                ' The combo shows the code alongside the item name while its value stays the code.
                cmb003LMS070F010.DisplayMemberEx = "MNGITEM_NM"
                cmb003LMS070F010.ValueMember = "MNGITEM_CD"
                ' The item list is queried again each time managed mode is entered, so master
                ' changes made elsewhere appear after re-selecting this mode.
                cmb003LMS070F010.DataSource = getMngCmb()
                '2013.09.06 VisualStudio2012対応 END

                'ラジオボタン切り替え時に選択解除
                Call delInput_rdoSel()

                'ラジオボタンをクリックした時行を表示する
                If rdo002LMS070F010.Focused Then
                    ' The grid is refiltered only when the user actually clicked the button.
                    ' Programmatic checks, for example from SelLTM_LENDCMB while the grid has
                    ' focus, skip this step so that the caller's own refilter and selection stay
                    ' in place.
                    setDgvRowVisible(cmb003LMS070F010.Text, cmb007LMS070F010.Text)
                End If

            End If
        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' 貸出ラジオボタン選択
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdo005LMS070F010_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo005LMS070F010.CheckedChanged
        '2013/10/16 画面ログ出力レベル変更 Start
        log(clsSysMst.logLevel.logDBG, "rdo005LMS070F010_CheckedChanged", "貸出ラジオボタン選択 Start")
        '2013/10/16 画面ログ出力レベル変更 End

        Try
            ' Lending mode: the division list is rebuilt from LTM_LENDFREEITEM, and the item combo
            ' is locked because delInput_rdoSel forces its text to "XX".
            If rdo005LMS070F010.Checked Then
                ' SelDivCD_Lend runs before delInput_rdoSel, and delInput_rdoSel then calls
                ' SelDivCD_Lend again; the list ends up bound either way.
                SelDivCD_Lend()

                '2013.09.20　貸出コンボマスタ修正 START
                Me.cmb003LMS070F010.Enabled = False
                '2013.09.20　貸出コンボマスタ修正 END

                'ラジオボタン切り替え時に選択解除
                Call delInput_rdoSel()

                'ラジオボタンをクリックした時行を表示する
                If rdo005LMS070F010.Focused Then
                    ' As in managed mode, only a user click refilters. Here the item text is "XX"
                    ' and the division is empty, so only unnamed rows whose item code is "XX" are
                    ' shown.
                    setDgvRowVisible(cmb003LMS070F010.Text, cmb007LMS070F010.Text)
                End If

            End If
        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' 管理物コード GotFocus
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmb003LMS070F010_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb003LMS070F010.GotFocus
        '2013/10/16 画面ログ出力レベル変更 Start
        log(clsSysMst.logLevel.logDBG, "cmb003LMS070F010_GotFocus", "管理物コードフォーカス Start")
        '2013/10/16 画面ログ出力レベル変更 End

        Try
            '2013/10/16 項目変更時の変更前の値退避 Start
            Me.MngItem_tmp = cmb003LMS070F010.Text
            '2013/10/16 項目変更時の変更前の値退避 End
        Catch ex As Exception
            ' GotFocus only records the item text so that Validated can tell whether it changed.
            Call ErrorProc(ex, True)
        End Try
    End Sub


    ''' <summary>
    ''' 管理物コード Validated
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmb003LMS070F010_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb003LMS070F010.Validated
        '2013/10/16 画面ログ出力レベル変更 Start
        log(clsSysMst.logLevel.logDBG, "cmb003LMS070F010_Validated", "管理物コンボ選択 Start")
        '2013/10/16 画面ログ出力レベル変更 End

        Try
            '入力項目のクリア処理
            If Me.MngItem_tmp <> cmb003LMS070F010.Text Then
                ' Runs only when the item text differs from its GotFocus snapshot. For example,
                ' moving from "A01" to "A02" clears the division and every detail field, rebuilds
                ' the division list for A02, refilters the grid and reselects. The snapshot is
                ' then updated so the same value is not processed twice.
                Call delInput_cmb()

                '区分コンボに値を設定
                Call SelDivCD_Mng()

                '一覧表示の更新
                setDgvRowVisible(cmb003LMS070F010.Text, cmb007LMS070F010.Text)

                'グリッドのオートセレクト
                selGridRecord(0, 0)

                '2013/10/16 項目変更時の変更前の値退避 Start
                Me.MngItem_tmp = cmb003LMS070F010.Text
                '2013/10/16 項目変更時の変更前の値退避 End
            End If

        Catch ex As Exception
            ' Failures in the reload chain are reported here rather than stopping validation.
            Call ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 区分コード GotFocus
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmb007LMS070F010_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb007LMS070F010.GotFocus
        '2013/10/16 画面ログ出力レベル変更 Start
        log(clsSysMst.logLevel.logDBG, "cmb007LMS070F010_GotFocus", "区分コードフォーカス Start")
        '2013/10/16 画面ログ出力レベル変更 End

        Try
            '2013/10/16 項目変更時の変更前の値退避 Start
            Me.Div_CD_tmp = cmb007LMS070F010.Text
            '2013/10/16 項目変更時の変更前の値退避 End
        Catch ex As Exception
            ' Records the division value at focus for comparison in cmb007's Validated handler.
            Call ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 区分コード Validated
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmb007LMS070F010_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb007LMS070F010.Validated
        '2013/10/16 画面ログ出力レベル変更 Start
        log(clsSysMst.logLevel.logDBG, "cmb007LMS070F010_Validated", "区分コードコンボ選択 Start")
        '2013/10/16 画面ログ出力レベル変更 End

        Try
            '入力項目のクリア処理
            '2013.9.21 追加項目のチェック処理 START
            If (Div_CD_tmp <> cmb007LMS070F010.Text) AndAlso (cmb007LMS070F010.Text <> Nothing) Then
                ' An empty division never triggers a reload, so clearing the combo leaves the grid
                ' filter and inputs as they were. A changed non-empty division clears combo code
                ' and detail fields through delInput before the grid is narrowed to item plus
                ' division.
                Call delInput()

                '管理物コードに合わせて各コンボのDivCDにより各項目の入力可能制約を行う
                setDgvRowVisible(cmb003LMS070F010.Text, cmb007LMS070F010.Text)

                'グリッドのオートセレクト
                selGridRecord(0, 0)

                '2013/10/16 項目変更時の変更前の値退避 Start
                Me.Div_CD_tmp = cmb007LMS070F010.Text
                '2013/10/16 項目変更時の変更前の値退避 End
            End If
            '2013.9.21 追加項目のチェック処理 END

        Catch ex As Exception
            ' Errors from refiltering or reselecting are reported here.
            Call ErrorProc(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' コンボコード GotFocus
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt010LMS070F010_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt010LMS070F010.GotFocus
        '2013/10/16 画面ログ出力レベル変更 Start
        log(clsSysMst.logLevel.logDBG, "txt010LMS070F010_GotFocus", "コンボコードフォーカス Start")
        '2013/10/16 画面ログ出力レベル変更 End

        Try
            '2013/10/16 項目変更時の変更前の値退避 Start
            Me.Cmb_CD_tmp = Me.txt010LMS070F010.Text
            '2013/10/16 項目変更時の変更前の値退避 End
        Catch ex As Exception
            ' Records the combo code at focus; its Validated handler compares against this value.
            Call ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' コンボコード Validated
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt010LMS070F010_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt010LMS070F010.Validated
        '2013/10/16 画面ログ出力レベル変更 Start
        log(clsSysMst.logLevel.logDBG, "txt010LMS070F010_Validated", "コンボコード入力 Start")
        '2013/10/16 画面ログ出力レベル変更 End

        Try
            ' Leaves early when the code is empty or equal to the snapshot under the relaxed
            ' comparison; otherwise setInput looks up the three-part key in the grid's table and
            ' fills or blanks the detail fields.
            If (System.Globalization.CultureInfo.CurrentCulture.CompareInfo.Compare(Me.Cmb_CD_tmp, Me.txt010LMS070F010.Text, System.Globalization.CompareOptions.IgnoreKanaType Or System.Globalization.CompareOptions.IgnoreWidth Or System.Globalization.CompareOptions.IgnoreCase) = 0) OrElse (txt010LMS070F010.Text = Nothing) Then
                Exit Sub
            End If


            '各コンボの入力値を各テキストに設定するSubを実行
            setInput()

            'グリッドのオートセレクト
            selGridRecord(0, 0)

            '2013/10/16 項目変更時の変更前の値退避 Start
            Me.Cmb_CD_tmp = Me.txt010LMS070F010.Text
            '2013/10/16 項目変更時の変更前の値退避 End
        Catch ex As Exception
            ' Lookup or selection failures are reported here; the snapshot is not updated in that
            ' case.
            Call ErrorProc(ex, True)
        End Try
    End Sub

    'Start 2014/02/13
    ''' <summary>
    ''' ソートイベント処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv017LMS070F010_Sorted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgv017LMS070F010.Sorted
        ' Sorting the grid re-runs the filter, so the first row of the filtered and sorted view
        ' ends up selected with no current cell.
        Try
            setDgvRowVisible(cmb003LMS070F010.Text, cmb007LMS070F010.Text)
        Catch ex As Exception
            ' A failure to reapply the filter is reported and the sort result stays as it is.
            Call ErrorProc(ex, True)
        End Try
    End Sub
    'End 2014/02/13
#End Region

#Region "ヘッダー部 構成メソッド"
    ''' <summary>
    ''' モード＝0(追加)、1(更新)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdProc()
        ' UpdProc serves both adding and updating; UpdLTM_LENDCMB decides which one by looking the
        ' key up in the database.
        log(clsSysMst.logLevel.logNML, "UpdProc", "貸出コンボ追加・更新処理 Start")
        Try

            ' Validation failure leaves every field as typed. On success the row is written, the
            ' grid is reloaded and refiltered, and the saved row is selected before delInput
            ' clears the fields. selGridRecord finds that row by matching those fields, so the
            ' clear has to come after it.
            If Not ChkData() Then
                Exit Sub
            End If

            '貸出区分マスタ更新
            Call UpdLTM_LENDCMB()

            '貸出区分マスタグリッド表示
            dgv017LMS070F010.DataSource = getAllLendCmb()

            '行の表示・非表示を一度無効にしてから以下のコードを実行する
            setDgvRowVisible(cmb003LMS070F010.Text, cmb007LMS070F010.Text)

            'グリッドのオートセレクト
            selGridRecord(0, 0)

            '入力項目のクリア処理
            Call delInput()
            ' Focus returns to the combo code field, ready for the next entry under the same item
            ' and division.
            Me.txt010LMS070F010.Select()

        Catch ex As Exception
            ' Rethrown to the save button handler or F7KeyProc, which decide how to report it.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 貸出区分マスタ入力チェック
    ''' </summary>
    Private Function ChkData() As Boolean
        ' Required checks collect errors into a list instead of stopping at the first one, so
        ' every empty field is reported in one pass.
        log(clsSysMst.logLevel.logNML, "ChkData", "入力チェック Start")

        ' The function result stays False unless the final Return True is reached.
        ChkData = False

        Try
            '(必須)
            If cmb003LMS070F010.Text <> "XX" AndAlso Not ValidateChildren() Then
                ' ValidateChildren is skipped when the item is "XX", that is, for lending-mode
                ' keys. Otherwise a failed child validation ends the check with False and adds
                ' nothing to the list.
                Exit Function
            End If

            '2013/07/31 Change エラー処理 Start
            '管理物コード(必須)
            If String.IsNullOrEmpty(cmb003LMS070F010.Text) Then
                ' The radio button's caption serves as the field name in the message for a missing
                ' item code.
                Call addErrList("E0001", "cmb003LMS070F010", rdo002LMS070F010.Text, Nothing)
            End If


            '区分コード(必須)
            If String.IsNullOrEmpty(cmb007LMS070F010.Text) Then
                ' Each missing-field error names its field by the caption of the matching label.
                Call addErrList("E0001", "cmb007LMS070F010", lbl006LMS070F010.Text, Nothing)
            End If


            'コンボコード(必須)
            If String.IsNullOrEmpty(txt010LMS070F010.Text) Then
                Call addErrList("E0001", "txt010LMS070F010", lbl009LMS070F010.Text, Nothing)
                ' 機種依存チェック ADD START 2014/03/06
            Else
                ' The presence check and the character check exclude each other: a non-empty code
                ' must also pass clsMisc.chkSjis or it is reported with E0021.
                If Not clsMisc.chkSjis(txt010LMS070F010.Text) Then
                    Call addErrList("E0021", txt010LMS070F010.Name, lbl009LMS070F010.Text, New String() {"特殊文字", Nothing})
                End If
            End If

            '内容(必須)
            If String.IsNullOrEmpty(txt012LMS070F010.Text) Then
                ' Content and short name are required just like the key fields.
                Call addErrList("E0001", "txt012LMS070F010", lbl011LMS070F010.Text, Nothing)
            End If

            '略称(必須)
            If String.IsNullOrEmpty(txt014LMS070F010.Text) Then
                Call addErrList("E0001", "txt014LMS070F010", lbl013LMS070F010.Text, Nothing)
            End If

            '2013/07/31 Change エラー処理 End
            'エラーがある場合、処理を抜ける
            If getErrCount() > 0 Then
                ' Any collected error is handed to nextErrForm and the function leaves with False,
                ' so UpdProc writes nothing.
                Call nextErrForm()
                Exit Function
            End If

            ' True is returned only when no error was collected.
            Return True

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 貸出コンボマスタ更新
    ''' </summary>
    Private Sub UpdLTM_LENDCMB()
        ' Looks up the key with a locking read and then issues a single INSERT or UPDATE on the
        ' same connection.
        log(clsSysMst.logLevel.logNML, "UpdLTM_LENDCMB", "貸出コンボマスタ更新 Start")
        ' Receives the rows of the locking lookup; only their count is used.
        Dim lst As ArrayList = New ArrayList
        Dim cnt As Integer

        Try
            'DB Open
            Using db As New clsDB(clsSysMst.ctlConfigData, False)
                ' The inner Try can use the still-open connection to roll back before the
                ' exception leaves the Using block.
                Try
                    '同一キーデータ存在チェック
                    '貸出コンボマスタ
                    db.setSQL("SELECT MNGITEM_CD,DIV_CD,CMB_CD,CMBCNT_NM,CMBCNT_RNM,DSPORDER FROM LTM_LENDCMB WITH(UPDLOCK,ROWLOCK,NOWAIT)  WHERE MNGITEM_CD=@MNGITEM_CD AND DIV_CD=@DIV_CD AND CMB_CD=@CMB_CD", False)
                    db.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                    db.setParam("@DIV_CD", clsDB.Enum_dbType.STRING)
                    db.setParam("@CMB_CD", clsDB.Enum_dbType.STRING)
                    ' In lending mode the item key is always "XX", whatever the item combo shows.
                    If rdo002LMS070F010.Checked Then
                        db.setVal("@MNGITEM_CD", cmb003LMS070F010.Text)
                    Else
                        db.setVal("@MNGITEM_CD", "XX")
                    End If
                    db.setVal("@DIV_CD", cmb007LMS070F010.Text)
                    db.setVal("@CMB_CD", txt010LMS070F010.Text)
                    ' The lookup's return value picks the statement: 0 leads to INSERT and 1 to
                    ' UPDATE by the full key. Any other value returns without writing. The
                    ' UPDLOCK, ROWLOCK and NOWAIT hints make the read fail at once if another
                    ' session holds the row, and that error lands in the Catch below.
                    Select Case db.execQuery(GetType(datLMS070F010_Rec), lst, True)
                        Case 0
                            '新規追加
                            db.setSQL("INSERT INTO LTM_LENDCMB (  MNGITEM_CD, DIV_CD, CMB_CD, CMBCNT_NM, CMBCNT_RNM, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT) VALUES ( @MNGITEM_CD,@DIV_CD,@CMB_CD,@CMBCNT_NM,@CMBCNT_RNM,@DSPORDER,@LASTUPDUSER_CD,@LASTUPD_DT)", False)
                        Case 1
                            '更新
                            db.setSQL("UPDATE LTM_LENDCMB SET CMBCNT_NM=@CMBCNT_NM,CMBCNT_RNM=@CMBCNT_RNM,DSPORDER=@DSPORDER,LASTUPDUSER_CD=@LASTUPDUSER_CD,LASTUPD_DT=@LASTUPD_DT WHERE MNGITEM_CD=@MNGITEM_CD AND DIV_CD=@DIV_CD AND CMB_CD=@CMB_CD", False)
                        Case Else
                            Exit Sub
                    End Select
                    ' All eight parameters are declared and bound again for the write statement,
                    ' and the item key follows the same rule as in the lookup so the write targets
                    ' the row just checked.
                    db.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                    db.setParam("@DIV_CD", clsDB.Enum_dbType.STRING)
                    db.setParam("@CMB_CD", clsDB.Enum_dbType.STRING)
                    db.setParam("@CMBCNT_NM", clsDB.Enum_dbType.STRING)
                    db.setParam("@CMBCNT_RNM", clsDB.Enum_dbType.STRING)
                    db.setParam("@DSPORDER", clsDB.Enum_dbType.NUMBER)
                    db.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
                    If rdo002LMS070F010.Checked Then
                        db.setVal("@MNGITEM_CD", cmb003LMS070F010.Text)
                    Else
                        db.setVal("@MNGITEM_CD", "XX")
                    End If
                    db.setVal("@DIV_CD", cmb007LMS070F010.Text)
                    db.setVal("@CMB_CD", txt010LMS070F010.Text)
                    db.setVal("@CMBCNT_NM", txt012LMS070F010.Text)
                    db.setVal("@CMBCNT_RNM", txt014LMS070F010.Text)
                    ' Display order is converted with CInt, which rounds to even at .5 (for
                    ' example 2.5 becomes 2 and 3.5 becomes 4). The third argument is True when
                    ' the field is empty.
                    db.setVal("@DSPORDER", CInt(num016LMS070F010.DblValue), String.IsNullOrEmpty(num016LMS070F010.Text))

                    'ADD BEGIN 2013/7/18
                    db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId())
                    ' The update timestamp comes from the local clock of the client machine.
                    db.setVal("@LASTUPD_DT", DateTime.Now)
                    'ADD END 2013/7/18

                    cnt = db.execNonQuery()
                    ' A write affecting any count other than one row returns without raising an
                    ' error.
                    If cnt <> 1 Then
                        Exit Sub
                    End If

                Catch ex As Exception
                    ' If a transaction is open, it is ended through ctlTran(2, False), the same
                    ' call the delete path uses on failure, and the exception is passed on.
                    If db.statTran() Then
                        db.ctlTran(2, False)
                    End If
                    Throw
                End Try
            End Using

        Catch ex As Exception
            Throw
        Finally
            ' The lookup list is released whether the write succeeded or failed.
            lst = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 貸出コンボ削除処理
    ''' </summary>
    Private Function DelProc() As Boolean
        ' Delete requires that the typed key matches exactly one row, confirmed by the user; other
        ' cases only show a message.
        log(clsSysMst.logLevel.logNML, "DelProc", "貸出コンボ削除処理 Start")

        Try
            ' chkDataCount searches the grid's whole table, not just the filtered rows. The
            ' confirmation defaults to the second button, so pressing Enter does not delete. The
            ' grid position is captured before the delete because that row is gone afterwards.
            If chkDataCount() Then
                'データグリッドに表示する対象のレコードが存在していれば実行する
                If confMsg("Q0005", MessageBoxDefaultButton.Button2, New String() {"削除", Nothing}) = MsgBoxResult.Yes Then
                    '2013/11/06 削除処理引数追加 Start
                    Dim selectNo As Integer = getGridCount()
                    '2013/11/06 削除処理引数追加 End

                    'データ削除
                    DelLTM_LENDCMB()
                    ' Rebinding to a fresh table drops the previous filter; setDgvRowVisible below
                    ' applies a new one after the inputs are cleared.
                    dgv017LMS070F010.DataSource = getAllLendCmb()

                    '2013/11/06 削除処理オートセレクト修正 Start
                    'データグリッドオートセレクト処理
                    selGridRecord(selectNo, 1)
                    '2013/11/06 削除処理オートセレクト修正 End

                    '入力項目のクリア処理
                    Call delInput()
                    'データグリッドに値があればグリッドに戻る
                    setDgvRowVisible(cmb003LMS070F010.Text, cmb007LMS070F010.Text)
                End If
            ElseIf cmb003LMS070F010.Text <> Nothing AndAlso cmb007LMS070F010.Text <> Nothing AndAlso txt010LMS070F010.Text <> Nothing Then
                ' All three key fields are filled but no single row matches, so I0001 is shown;
                ' any empty key field shows E0005 instead.
                showMsg("I0001", New String() {})
            Else
                showMsg("E0005", New String() {})
            End If

            'フォーカスを持っていく
            Me.txt010LMS070F010.Select()

        Catch ex As Exception
            ' Rethrown to the delete button handler or F5KeyProc.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 貸出コンボ削除
    ''' </summary>
    Private Sub DelLTM_LENDCMB()
        ' Deletes by the full three-part key inside an explicit transaction.
        log(clsSysMst.logLevel.logNML, "DelLTM_LENDCMB", "貸出コンボマスタ削除 Start")
        Dim cnt As Integer

        Try
            'DB Open
            Using db As New clsDB(clsSysMst.ctlConfigData, False)
                ' The transaction is opened before the DELETE and committed right after it,
                ' whatever the affected count is.
                Try
                    'Start 2013/12/10 コミット・ロールバック適正化
                    db.ctlTran(0, False)
                    'End 2013/12/10 コミット・ロールバック適正化

                    db.setSQL("DELETE FROM LTM_LENDCMB WHERE MNGITEM_CD=@MNGITEM_CD AND DIV_CD=@DIV_CD AND CMB_CD=@CMB_CD", False)
                    db.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                    db.setParam("@DIV_CD", clsDB.Enum_dbType.STRING)
                    db.setParam("@CMB_CD", clsDB.Enum_dbType.STRING)
                    ' The item key comes straight from the combo text. In lending mode
                    ' delInput_rdoSel has set it to "XX", which matches what UpdLTM_LENDCMB
                    ' stored.
                    db.setVal("@MNGITEM_CD", cmb003LMS070F010.Text)
                    db.setVal("@DIV_CD", cmb007LMS070F010.Text)
                    db.setVal("@CMB_CD", txt010LMS070F010.Text)
                    ' The affected-row count is returned; it is checked only after the commit.
                    cnt = db.execNonQuery(False)

                    'Start 2013/12/10 コミット・ロールバック適正化
                    db.ctlTran(1, False)
                    'End 2013/12/10 コミット・ロールバック適正化

                    If cnt <> 1 Then
                        ' A count other than one simply returns, and the commit has already
                        ' happened.
                        Exit Sub
                    End If

                Catch ex As Exception
                    ' On failure an open transaction is ended with ctlTran(2, False) before
                    ' rethrowing.
                    If db.statTran() Then
                        db.ctlTran(2, False)
                    End If
                    Throw
                End Try

            End Using

        Catch ex As Exception
            ' Connection errors are passed on unchanged.
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' 貸出コンボ表示処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelLTM_LENDCMB()
        ' Copies the current grid row into the entry panel, column by column, keyed on each
        ' column's DataPropertyName.
        log(clsSysMst.logLevel.logNML, "SelLTM_LENDCMB", "貸出コンボマスタ表示 Start")

        Try
            ' Columns are visited in collection order, which decides when the radio button is
            ' switched relative to the division list.
            Dim clm As DataGridViewColumn

            '選択行がない場合は処理を抜ける
            If dgv017LMS070F010.CurrentCell Is Nothing OrElse dgv017LMS070F010.CurrentCell.ColumnIndex < 0 _
                OrElse dgv017LMS070F010.CurrentCell.RowIndex < 0 Then

                ' With no current cell there is nothing to load and every field keeps its value.
                Exit Sub
            End If

            ' The MNGITEM_CD column must come before DIV_CD in the Columns collection, because the
            ' DIV_CD case chooses its list from the radio state that the MNGITEM_CD case sets.
            For Each clm In dgv017LMS070F010.Columns
                Select Case clm.DataPropertyName
                    'コードデータをテキストにセットする
                    Case "MNGITEM_CD"

                        ' A row counts as lending only when its item is "XX" and its division cell
                        ' holds "3" or "4"; any other row, including "XX" with division "1", is
                        ' loaded in managed mode.
                        If dgv017LMS070F010.Rows(dgv017LMS070F010.CurrentRow.Index).Cells(clm.Index).Value = "XX" _
                        AndAlso (dgv017LMS070F010.Rows(dgv017LMS070F010.CurrentRow.Index).Cells("c03017LMS070F010").Value = "3" _
                             OrElse dgv017LMS070F010.Rows(dgv017LMS070F010.CurrentRow.Index).Cells("c03017LMS070F010").Value = "4") Then

                            ' Checking the button can raise CheckedChanged, which clears inputs
                            ' and forces the item to "XX". The grid has focus at this point, so
                            ' the handler does not refilter.
                            Me.rdo005LMS070F010.Checked = True
                            ' Lending rows carry no item name, so the label is blanked.
                            lbl004LMS070F010.Text = Nothing
                        Else
                            ' The radio is switched first because its CheckedChanged may rebind
                            ' the item combo and clear the inputs; the item text is set afterwards
                            ' so it survives.
                            Me.rdo002LMS070F010.Checked = True
                            ' Grid values pass through chkNULL so that DBNull becomes "".
                            Me.cmb003LMS070F010.Text = chkNULL(dgv017LMS070F010.Rows(dgv017LMS070F010.CurrentRow.Index).Cells(clm.Index).Value)
                        End If


                    ' Each branch rebuilds the division list for the current mode before setting
                    ' the division text.
                    Case "DIV_CD"
                        If rdo002LMS070F010.Checked Then
                            ' SelDivCD_Mng clears the division text itself, so the row's value has
                            ' to be assigned after the call.
                            SelDivCD_Mng()
                            Me.cmb007LMS070F010.Text = chkNULL(dgv017LMS070F010.Rows(dgv017LMS070F010.CurrentRow.Index).Cells(clm.Index).Value)
                        Else
                            ' The lending list is rebuilt from the database before the division
                            ' text is assigned.
                            SelDivCD_Lend()
                            Me.cmb007LMS070F010.Text = chkNULL(dgv017LMS070F010.Rows(dgv017LMS070F010.CurrentRow.Index).Cells(clm.Index).Value)
                        End If

                    ' The remaining columns map one-to-one onto text fields.
                    Case "CMB_CD"
                        ' The combo code key is loaded here as text.
                        Me.txt010LMS070F010.Text = chkNULL(dgv017LMS070F010.Rows(dgv017LMS070F010.CurrentRow.Index).Cells(clm.Index).Value)

                    Case "CMBCNT_NM"
                        ' Content name.
                        Me.txt012LMS070F010.Text = chkNULL(dgv017LMS070F010.Rows(dgv017LMS070F010.CurrentRow.Index).Cells(clm.Index).Value)

                    Case "CMBCNT_RNM"
                        ' Short name.
                        Me.txt014LMS070F010.Text = chkNULL(dgv017LMS070F010.Rows(dgv017LMS070F010.CurrentRow.Index).Cells(clm.Index).Value)

                    Case "DSPORDER"
                        ' Display order is assigned as text; an empty cell becomes "" through
                        ' chkNULL.
                        Me.num016LMS070F010.Text = chkNULL(dgv017LMS070F010.Rows(dgv017LMS070F010.CurrentRow.Index).Cells(clm.Index).Value)

                End Select
            Next

        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' DBNULL対応
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function chkNULL(ByVal pValue As Object) As String
        ' Callers pass grid cell or DataRow values.
        log(clsSysMst.logLevel.logNML, "chkNULL", "DBNULL対応 START")
        Try

            ' DBNull becomes the empty string so it can be assigned to a Text property.
            If Convert.DBNull.Equals(pValue) Then
                Return ""
            End If

            ' Every other value goes through ToString, so pValue must not be Nothing.
            Return pValue.ToString

        Catch ex As Exception
            Throw
        End Try
    End Function

    '2013/09/30 貸出管理台帳F010　重複取込み防止対応 Start
    ''' <summary>
    ''' 区分コード表示(管理物コード指定)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelDivCD_Mng()
        ' Builds the division list for the selected item from the cached cmbMngData, without a
        ' database call.
        log(clsSysMst.logLevel.logNML, "SelDivCD_Mng", "区分コード表示処理(管理物) Start")
        ' Holds the rows of cmbMngData that match the item.
        Dim drwCmb() As DataRow
        ' Loop variable for copying those rows.
        Dim drwDivCmb As DataRow

        ' Errors are passed to the caller.
        Try
            With cmbMngData
                ' For example, item "A01" with both titles filled yields two rows with DIV_CD '1'
                ' and '2'; an item with no titles yields none and leaves the list empty.
                drwCmb = .Select("MNGITEM_CD='" & cliCom.getDtItmValue(Me.cmb003LMS070F010.Text) & "'")
            End With

            '2013/11/06 項目クリア記述修正 Start
            Me.comboSorce.Rows.Clear()

            ' Matching rows are copied into comboSorce one field at a time, with DBNull turned
            ' into "".
            For Each drwDivCmb In drwCmb
                ' New rows are always appended, so the index of the last row is the one being
                ' filled.
                With comboSorce
                    .Rows.Add()
                    ' Item code.
                    .Rows(.Rows.Count - 1)("MNGITEM_CD") = chkNULL(drwDivCmb("MNGITEM_CD"))
                    ' Division code.
                    .Rows(.Rows.Count - 1)("DIV_CD") = chkNULL(drwDivCmb("DIV_CD"))
                    ' Title shown next to the code.
                    .Rows(.Rows.Count - 1)("TITLE") = chkNULL(drwDivCmb("TITLE"))
                End With
            Next

            '2013.09.06 VisualStudio2012対応 START
            cmb007LMS070F010.DataSource = comboSorce.Copy()
            ' Binding a copy keeps later clears of comboSorce from emptying the list that is
            ' shown.
            cmb007LMS070F010.DisplayMember = "DIV_CD"
            ' Title shown as the extra text.
            cmb007LMS070F010.DisplayMemberEx = "TITLE"
            ' Value member set to the division code; the division text is then cleared, so callers
            ' must set it afterwards.
            cmb007LMS070F010.ValueMember = "DIV_CD"
            '2013.09.06 VisualStudio2012対応 END
            Me.cmb007LMS070F010.Text = Nothing

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 区分コード表示(貸出選択時)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelDivCD_Lend()
        ' Builds the lending division list by querying LTM_LENDFREEITEM again, not by using the
        ' cached cmbLendData.
        log(clsSysMst.logLevel.logNML, "SelDivCD_Lend", "区分コード表示処理(貸出) Start")
        ' Holds the selected rows.
        Dim drwCmb() As DataRow
        ' Loop variable.
        Dim drwDivCmb As DataRow


        ' Errors are passed to the caller.
        Try
            ' The query returns an empty MNGITEM_CD on every row, so the filter below selects them
            ' all.
            With getCmbLendCon()
                ' Every row, with division '3' or '4'.
                drwCmb = .Select("MNGITEM_CD=''")
            End With

            '2013/11/06 項目クリア記述修正 Start
            Me.comboSorce.Rows.Clear()

            ' Copied into comboSorce exactly as SelDivCD_Mng does.
            For Each drwDivCmb In drwCmb
                ' Rows are appended and filled field by field.
                With comboSorce
                    .Rows.Add()
                    ' Item code.
                    .Rows(.Rows.Count - 1)("MNGITEM_CD") = chkNULL(drwDivCmb("MNGITEM_CD"))
                    ' Division code.
                    .Rows(.Rows.Count - 1)("DIV_CD") = chkNULL(drwDivCmb("DIV_CD"))
                    ' Title.
                    .Rows(.Rows.Count - 1)("TITLE") = chkNULL(drwDivCmb("TITLE"))
                End With
            Next

            '2013.09.06 VisualStudio2012対応 START
            cmb007LMS070F010.DataSource = comboSorce.Copy()
            ' Bound the same way as the managed list. Unlike SelDivCD_Mng, the current division
            ' text is not cleared here.
            cmb007LMS070F010.DisplayMember = "DIV_CD"
            ' Title as extra text.
            cmb007LMS070F010.DisplayMemberEx = "TITLE"
            ' Division code as value.
            cmb007LMS070F010.ValueMember = "DIV_CD"
            '2013.09.06 VisualStudio2012対応 END

        Catch ex As Exception
            ' Errors are passed to the caller.
            Throw
        End Try
    End Sub
    '2013/09/30 貸出管理台帳F010　重複取込み防止対応 End

    ''' <summary>
    ''' 貸出区分一覧取得
    ''' </summary>
    Private Function getAllLendCmb() As DataTable
        ' Loads every combo row together with its item name and the division title shown in the
        ' grid.
        log(clsSysMst.logLevel.logNML, "getAllLendCmb", "貸出コンボ一覧 Start")
        ' Receives the query result.
        Dim dtbCombo As New DataTable

        ' Errors are passed to the caller.
        Try
            ' Divisions 3 and 4 get a NULL item name, which setDgvRowVisible uses to tell lending
            ' rows from managed ones. The division title is picked by DIV_CD from the item master
            ' or from LTM_LENDFREEITEM. The CROSS JOIN repeats each row once per row of
            ' LTM_LENDFREEITEM and yields no rows if that table is empty.
            Using db As New clsDB(clsSysMst.ctlConfigData, False)
                'Start 2013/08/15   順番入れ替え
                db.setSQLDa("SELECT A.MNGITEM_CD, A.DIV_CD, CASE A.DIV_CD WHEN '3' THEN NULL WHEN '4' THEN NULL ELSE B.MNGITEM_NM END AS MNGITEM_RNM, A.CMB_CD, A.CMBCNT_NM, A.CMBCNT_RNM, A.DSPORDER, CASE A.DIV_CD WHEN '1' THEN B.MNGITEMCMB1TITLE WHEN '2' THEN B.MNGITEMCMB2TITLE WHEN '3' THEN C.LENDCMB1TITLE_NM WHEN '4' THEN C.LENDCMB2TITLE_NM END AS DIV_NM FROM dbo.LTM_LENDCMB AS A LEFT OUTER JOIN dbo.LTM_MNGITEM AS B ON B.MNGITEM_CD = A.MNGITEM_CD CROSS JOIN dbo.LTM_LENDFREEITEM AS C ORDER BY A.MNGITEM_CD, A.DIV_CD, A.CMB_CD", False)
                ' Filled through the data adapter.
                db.execQueryDa(dtbCombo)
            End Using

        Catch ex As Exception
            Throw
        End Try

        ' The grid is bound to this table directly, and its DefaultView carries the filter.
        Return dtbCombo
    End Function

    '2013.09.06 VisualStudio2012対応 START
    ''' <summary>
    ''' 管理物コードコンボ表示用データ取得
    ''' </summary>
    Private Function getMngCmb() As DataTable
        ' Lists the items that have at least one combo title, since only those can own managed
        ' combo rows.
        log(clsSysMst.logLevel.logNML, "getMngCmb", "管理物コードコンボ表示用データ取得 Start")
        ' Receives the item list.
        Dim dtbMngCmb As New DataTable

        ' Errors are passed to the caller.
        Try
            Using db As New clsDB(clsSysMst.ctlConfigData, False)
                ' An item with neither title set is excluded, so it cannot be chosen in managed
                ' mode.
                db.setSQLDa( _
                        " SELECT MNGITEM_CD      , MNGITEM_NM " & _
                        "  FROM LTM_MNGITEM " & _
                        " WHERE MNGITEMCMB1TITLE IS NOT NULL " & _
                        "    OR MNGITEMCMB2TITLE IS NOT NULL" _
                        , False)
                ' Filled through the data adapter.
                db.execQueryDa(dtbMngCmb)
            End Using
        Catch ex As Exception
            Throw
        End Try

        ' Bound to the item combo by the managed-mode radio handler.
        Return dtbMngCmb
    End Function
    '2013.09.06 VisualStudio2012対応 END

    ''' <summary>
    ''' 入力項目のクリア処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub delInput()
        ' Keeps item and division so that several codes can be entered in a row under the same
        ' pair, but clears the combo code along with the detail fields.
        log(clsSysMst.logLevel.logNML, "delInput", "主キー以外の入力項目クリア処理 Start")

        ' Errors are passed to the caller.
        Try
            'キー以外の入力データをクリアする
            Me.txt010LMS070F010.Text = Nothing
            ' Clears the content.
            Me.txt012LMS070F010.Text = Nothing
            ' Clears the short name.
            Me.txt014LMS070F010.Text = Nothing
            ' Clears the display order.
            Me.num016LMS070F010.Text = Nothing

        Catch ex As Exception
            Throw
        End Try
    End Sub
    'Start 2013/12/20
    ''' <summary>
    ''' 入力項目のクリア処理(管理物コード入力時)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub delInput_cmb()
        ' Used when the item changes: the division and its label are cleared too, because they
        ' belong to the previous item.
        log(clsSysMst.logLevel.logNML, "delInput", "主キー以外の入力項目クリア処理(管理物コード入力時) Start")

        ' Errors are passed to the caller.
        Try
            'キー以外の入力データをクリアする
            Me.cmb007LMS070F010.Text = Nothing
            ' Clears the division label.
            Me.lbl008LMS070F010.Text = Nothing
            ' Clears the combo code.
            Me.txt010LMS070F010.Text = Nothing
            ' Clears the content.
            Me.txt012LMS070F010.Text = Nothing
            ' Clears the short name.
            Me.txt014LMS070F010.Text = Nothing
            ' Clears the display order.
            Me.num016LMS070F010.Text = Nothing

        Catch ex As Exception
            Throw
        End Try
    End Sub
    'END 2013/12/20
    ''' <summary>
    ''' 入力項目のクリア処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub delInputAll()
        ' Resets the whole panel to managed mode with nothing selected.
        log(clsSysMst.logLevel.logNML, "delInputAll", "全入力項目クリア処理 Start")

        ' Errors are passed to the caller.
        Try
            ' Setting managed mode can raise rdo002's CheckedChanged, which rebinds the item
            ' combo.
            Me.rdo002LMS070F010.Checked = True
            ' Clears the item.
            Me.cmb003LMS070F010.Text = Nothing
            ' Clears the division.
            Me.cmb007LMS070F010.Text = Nothing

            ' The division list is rebuilt for the mode that is now active.
            If Me.rdo002LMS070F010.Checked = True Then
                '区分コンボに値を設定
                Call SelDivCD_Mng()
            ElseIf Me.rdo005LMS070F010.Checked = True Then
                '区分コンボに値を設定
                Call SelDivCD_Lend()
            End If

            ' Clears the division label.
            Me.lbl008LMS070F010.Text = Nothing
            ' Clears the combo code.
            Me.txt010LMS070F010.Text = Nothing
            ' Clears the content.
            Me.txt012LMS070F010.Text = Nothing
            ' Clears the short name.
            Me.txt014LMS070F010.Text = Nothing
            ' Clears the display order.
            Me.num016LMS070F010.Text = Nothing

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 入力項目のクリア処理(ラジオボタン選択時)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub delInput_rdoSel()
        ' Called from both radio handlers to reset the panel for the new mode.
        log(clsSysMst.logLevel.logNML, "delInput_rdoSel", "各入力項目クリア処理(ラジオボタン選択時) Start")

        ' Errors are passed to the caller.
        Try
            ' Lending mode forces the fixed item key "XX" that lending rows are stored under.
            If Me.rdo005LMS070F010.Checked = True Then
                Me.cmb003LMS070F010.Text = "XX"
            End If
            ' The item-related label is blanked.
            Me.lbl004LMS070F010.Text = Nothing
            ' The division is cleared before its list is rebuilt for the new mode.
            Me.cmb007LMS070F010.Text = Nothing

            ' The list source follows the mode: the cached item divisions for managed mode, the
            ' lending titles for lending mode.
            If Me.rdo002LMS070F010.Checked = True Then
                '区分コンボに値を設定
                Call SelDivCD_Mng()
            ElseIf Me.rdo005LMS070F010.Checked = True Then
                '区分コンボに値を設定
                Call SelDivCD_Lend()
            End If

            ' The division label and every non-item field are cleared as well.
            Me.lbl008LMS070F010.Text = Nothing
            ' Clears the combo code.
            Me.txt010LMS070F010.Text = Nothing
            ' Clears the content.
            Me.txt012LMS070F010.Text = Nothing
            ' Clears the short name.
            Me.txt014LMS070F010.Text = Nothing
            ' Clears the display order.
            Me.num016LMS070F010.Text = Nothing

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 各入力項目設定
    ''' </summary>
    Private Sub setInput()
        ' Fills the detail fields from the grid's table for the typed three-part key.
        log(clsSysMst.logLevel.logNML, "setInput", "各入力項目表示 Start")
        ' Holds the matching rows.
        Dim drw() As DataRow

        ' Errors are passed to the caller.
        Try
            'データグリッドビューから取得する
            If Not dgv017LMS070F010.DataSource Is Nothing Then
                ' The grid's DataSource is assumed to be the DataTable from getAllLendCmb.
                ' DataTable.Select searches every row and ignores the view filter.
                Dim dtb As DataTable = DirectCast(dgv017LMS070F010.DataSource, DataTable)
                ' The search covers the whole table.
                With dtb
                    'テーブルから該当するデータを取得する(最新のデータを取得するため)
                    drw = .Select("MNGITEM_CD='" & cliCom.getDtItmValue(cmb003LMS070F010.Text) _
                    & "' AND DIV_CD='" & cliCom.getDtItmValue(cmb007LMS070F010.Text) _
                    & "' AND CMB_CD='" & cliCom.getDtItmValue(txt010LMS070F010.Text) & "'")
                End With

                '該当する出庫点数コードが取得されれば各テキストボックスに表示する
                If drw.Length = 1 And Not Me.ActiveControl.Name = Me.btn006LMS000F010.Name Then
                    ' The fields are filled only when exactly one row matches and the save button
                    ' is not the active control.
                    Me.txt012LMS070F010.Text = drw(0)("CMBCNT_NM").ToString
                    ' Short name from the row.
                    Me.txt014LMS070F010.Text = drw(0)("CMBCNT_RNM").ToString
                    ' Display order from the row.
                    Me.num016LMS070F010.Text = drw(0)("DSPORDER").ToString
                Else
                    ' In every other case, including no match or several matches, the three fields
                    ' are blanked.
                    Me.txt012LMS070F010.Text = ""
                    ' Blanks the short name.
                    Me.txt014LMS070F010.Text = ""
                    ' Blanks the display order.
                    Me.num016LMS070F010.Text = ""
                End If
            End If

        Catch ex As Exception
            ' Errors are passed to the caller.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 区分コードデータ取得(管理物)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getCmbMngCon() As DataTable
        ' Loaded once into cmbMngData at form load.
        log(clsSysMst.logLevel.logNML, "getCmbCon", "区分コードデータ取得(管理物) Start")
        ' Receives the result.
        Dim dtbCombo As New DataTable

        ' Errors are passed to the caller.
        Try
            Using db As New clsDB(clsSysMst.ctlConfigData, False)
                ' One row per filled title: an item with both titles contributes DIV_CD '1' and
                ' '2'. The second SELECT takes its column name TITLE from the first, and UNION
                ' drops duplicate rows.
                db.setSQLDa( _
                        " SELECT '1' AS DIV_CD, MNGITEM_CD, MNGITEMCMB1TITLE AS TITLE FROM LTM_MNGITEM WHERE MNGITEMCMB1TITLE IS NOT NULL" & _
                        " UNION" & _
                        " SELECT '2' AS DIV_CD, MNGITEM_CD, MNGITEMCMB2TITLE FROM LTM_MNGITEM WHERE MNGITEMCMB2TITLE IS NOT NULL" _
                        , False)
                ' Filled through the data adapter.
                db.execQueryDa(dtbCombo)
            End Using
        Catch ex As Exception
            ' Errors are passed to the caller.
            Throw
        End Try

        ' The result stays cached in cmbMngData.
        Return dtbCombo
    End Function

    ''' <summary>
    ''' 区分コードデータ取得(貸出)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getCmbLendCon() As DataTable
        ' Used at load and again each time SelDivCD_Lend runs.
        log(clsSysMst.logLevel.logNML, "getCmbLendCon", "区分コードデータ取得(貸出) Start")
        ' Receives the result.
        Dim dtbCombo As New DataTable

        ' Errors are passed to the caller.
        Try
            Using db As New clsDB(clsSysMst.ctlConfigData, False)
                ' The item code is the empty string on every row, which is what SelDivCD_Lend
                ' filters on. Divisions '3' and '4' appear only for titles that are filled.
                db.setSQLDa( _
                        " SELECT '3' AS DIV_CD, '' AS MNGITEM_CD, LENDCMB1TITLE_NM AS TITLE FROM LTM_LENDFREEITEM WHERE LENDCMB1TITLE_NM IS NOT NULL" & _
                        " UNION" & _
                        " SELECT '4' AS DIV_CD, '' AS MNGITEM_CD, LENDCMB2TITLE_NM AS TITLE FROM LTM_LENDFREEITEM WHERE LENDCMB2TITLE_NM IS NOT NULL" _
                        , False)
                ' Filled through the data adapter.
                db.execQueryDa(dtbCombo)
            End Using
        Catch ex As Exception
            ' Errors are passed to the caller.
            Throw
        End Try

        ' Returned to the caller.
        Return dtbCombo
    End Function

    ''' <summary>
    ''' データの有無チェック
    ''' </summary>
    Private Function chkDataCount() As Boolean
        ' Tells whether the typed key names exactly one row of the grid's table.
        log(clsSysMst.logLevel.logNML, "chkDataCount", "データの有無チェック Start")
        ' Holds the matching rows.
        Dim drw() As DataRow

        ' Errors are passed to the caller.
        Try

            'データグリッドビューから取得する
            If Not dgv017LMS070F010.DataSource Is Nothing Then
                ' Rows hidden by the grid filter are still searched, because DataTable.Select
                ' ignores the DefaultView.
                Dim dtb As DataTable = DirectCast(dgv017LMS070F010.DataSource, DataTable)
                ' The key is matched against the full table.
                With dtb
                    'キー項目を検索して、見つかればTrueを返す
                    drw = .Select("MNGITEM_CD='" & cliCom.getDtItmValue(cmb003LMS070F010.Text) _
                    & "' AND DIV_CD='" & cliCom.getDtItmValue(cmb007LMS070F010.Text) _
                    & "' AND CMB_CD='" & cliCom.getDtItmValue(txt010LMS070F010.Text) & "'")
                End With

                'データが１つであればTrueそれ以外はFalse
                If drw.Length = 1 Then
                    ' Exactly one match allows the delete.
                    chkDataCount = True
                Else
                    ' Zero or several matches do not. When DataSource is Nothing, no branch runs
                    ' and the function's default result, False, is returned.
                    chkDataCount = False
                End If
            End If

        Catch ex As Exception
            ' Errors are passed to the caller.
            Throw
        End Try
    End Function

    '2013/08/08 貸出管理台帳F010処理変更 Start
    ''' <summary>
    ''' 一覧の行制御
    ''' </summary>
    ''' <param name="pValueMngItem">コード値</param>
    ''' <param name="pValueDiv">区分</param>
    ''' <remarks></remarks>
    Private Sub setDgvRowVisible(ByVal pValueMngItem As String, ByVal pValueDiv As String)
        ' Narrows the grid by changing its DefaultView RowFilter, since hiding rows one by one
        ' fails for the current position row.
        log(clsSysMst.logLevel.logNML, "setDgvRowVisible", "一覧の行制御 START")

        ' Errors are passed to the caller.
        Try

            'カーソルを外す
            Me.dgv017LMS070F010.CurrentCell = Nothing

            ' 位置（CurrencyManager.Position）の行は非表示にできないため、一覧のデータの絞込みで表示する。
            ' With only an item entered, lending mode shows rows for that item with no item name,
            ' and managed mode shows rows with a name.
            Dim filter As String = String.Empty
            ' Item and division both set: exact match on both. Item only, lending mode: that
            ' item's rows without an item name, for example "XX" with divisions 3 and 4. Item
            ' only, managed mode: that item's named rows. No item: empty filter, so every row is
            ' shown.
            If pValueMngItem <> Nothing AndAlso pValueDiv <> Nothing Then
                ' Exact match on item and division.
                filter = "MNGITEM_CD='" & cliCom.getDtItmValue(pValueMngItem) & "' AND DIV_CD='" & cliCom.getDtItmValue(pValueDiv) & "'"
            ElseIf pValueMngItem <> Nothing AndAlso rdo002LMS070F010.Checked = False Then
                ' Lending mode with only the item: rows whose item name is empty.
                filter = "MNGITEM_CD='" & cliCom.getDtItmValue(pValueMngItem) & "' AND ISNULL(MNGITEM_RNM,'')=''"
            ElseIf pValueMngItem <> Nothing Then
                ' Managed mode with only the item: rows whose item name is set.
                filter = "MNGITEM_CD='" & cliCom.getDtItmValue(pValueMngItem) & "' AND ISNULL(MNGITEM_RNM,'')<>''"
            End If
            ' ISNULL here is the DataColumn expression function, which treats the NULL item names
            ' of lending rows as "".
            DirectCast(dgv017LMS070F010.DataSource, DataTable).DefaultView.RowFilter = filter

            ' An empty filter result leaves nothing selected.
            If dgv017LMS070F010.Rows.Count > 0 Then
                ' The first visible row is marked selected without becoming the current cell.
                dgv017LMS070F010.Rows(0).Selected = True
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub
    '2013/08/08 貸出管理台帳F010処理変更 End

    ''' <summary>
    ''' グリッドの選択レコード取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Function getGridCount() As Integer
        ' Finds the visible grid row whose item, division and combo code match the inputs.
        log(clsSysMst.logLevel.logNML, "getGridCount", "グリッドの選択レコード取得 Start")

        ' Errors are passed to the caller.
        Try
            'フォームのオブジェクト以外の項目(２行目等)は取得対象外
            getGridCount = 0
            ' Row index for the loop.
            Dim cnt As Integer

            ' Item from the row.
            Dim strMng As String  '管理物
            ' Division from the row.
            Dim strDiv As String  '区分
            ' Combo code from the row.
            Dim strCmb As String  'コンボコード

            '----------条件判定に該当する配列の行数を取得する為のFor処理----------
            For cnt = 0 To dgv017LMS070F010.RowCount - 1

                'カラムの値を文字列型で取得する
                strMng = CStr(dgv017LMS070F010.Rows(cnt).Cells(0).Value) '管理物
                ' Cell positions 0, 2 and 4 are fixed, so they must follow the grid's column
                ' layout.
                strDiv = CStr(dgv017LMS070F010.Rows(cnt).Cells(2).Value) '区分
                ' Combo code cell.
                strCmb = CStr(dgv017LMS070F010.Rows(cnt).Cells(4).Value) 'コンボコード

                'カレントコードとカレント行の管理物と区分の値が同じ場合に戻り値としてその行数を返す
                If System.Globalization.CultureInfo.CurrentCulture.CompareInfo.Compare(Me.cmb003LMS070F010.Text, strMng, System.Globalization.CompareOptions.IgnoreCase Or System.Globalization.CompareOptions.IgnoreKanaType Or System.Globalization.CompareOptions.IgnoreWidth) = 0 _
                   AndAlso System.Globalization.CultureInfo.CurrentCulture.CompareInfo.Compare(Me.cmb007LMS070F010.Text, strDiv, System.Globalization.CompareOptions.IgnoreCase Or System.Globalization.CompareOptions.IgnoreKanaType Or System.Globalization.CompareOptions.IgnoreWidth) = 0 _
                   AndAlso System.Globalization.CultureInfo.CurrentCulture.CompareInfo.Compare(Me.txt010LMS070F010.Text, strCmb, System.Globalization.CompareOptions.IgnoreCase Or System.Globalization.CompareOptions.IgnoreKanaType Or System.Globalization.CompareOptions.IgnoreWidth) = 0 Then
                    ' The comparison ignores case, kana type and width, so a code typed in
                    ' full-width still finds its row.
                    getGridCount = cnt
                End If

            Next

        Catch ex As Exception
            Throw
        End Try
    End Function

    '2013/07/09 選択レコードのグリッド画面下スクロール Start
    ''' <summary>
    ''' グリッドのレコード選択処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub selGridRecord(ByVal selectNo As Integer _
                            , ByVal Prc As Integer)
        ' Prc 0 selects the row matching the inputs after a save; Prc 1 selects by the position
        ' captured before a delete.
        log(clsSysMst.logLevel.logNML, "selGridRecord", "グリッドのレコード選択処理 Start")

        ' Errors are passed to the caller.
        Try
            'データグリットをコントロール
            Select Case Prc

                '新規追加時
                Case 0

                    ' Any selectNo passed in is replaced by the matching row index.
                    selectNo = getGridCount()

                    ' A nonzero index is selected and scrolled to the top; 0 falls back to the
                    ' first row, but only if it is visible.
                    If selectNo <> 0 Then
                        ' Selects the matched row.
                        dgv017LMS070F010.Rows(selectNo).Selected = True
                        ' Scrolls it to the top of the grid.
                        dgv017LMS070F010.FirstDisplayedScrollingRowIndex = selectNo
                    ElseIf dgv017LMS070F010.Rows.Count > 0 AndAlso dgv017LMS070F010.Rows(0).Visible Then
                        ' Falls back to the first row.
                        dgv017LMS070F010.Rows(0).Selected = True
                        ' selectNo is 0 here, so the grid scrolls to its top.
                        dgv017LMS070F010.FirstDisplayedScrollingRowIndex = selectNo
                    End If

                ' For example, deleting row 5 of 6 leaves 5 rows, so selectNo equals RowCount and
                ' row 4 is selected. Deleting row 2 leaves 2 below the count, so row 2, the row
                ' that followed, is selected. A position of 0 selects nothing.
                Case 1

                    ' The position is compared with the reloaded grid's row count.
                    Select Case selectNo
                        'データなし
                        Case Is = 0

                        'データ全件削除時
                        Case Is = dgv017LMS070F010.RowCount
                            ' The last row was deleted, so the new last row is selected.
                            dgv017LMS070F010.Rows(selectNo - 1).Selected = True
                            ' Scrolls to that row.
                            dgv017LMS070F010.FirstDisplayedScrollingRowIndex = selectNo - 1
                            '2014/02/13 データグリッドス範囲選択処理で削除データを表示しないようにする Start
                        Case Is < dgv017LMS070F010.RowCount
                            ' The row that moved into the deleted one's place is selected.
                            dgv017LMS070F010.Rows(selectNo).Selected = True
                            ' Scrolls to that row.
                            dgv017LMS070F010.FirstDisplayedScrollingRowIndex = selectNo
                            '2014/02/13 データグリッドス範囲選択処理で削除データを表示しないようにする End
                        Case Else
                    End Select
            End Select

        Catch ex As Exception
            ' Errors are passed to the caller.
            Throw
        End Try
    End Sub
    '2013/07/09 選択レコードのグリッド画面下スクロール End
#End Region

#Region "フッター部 イベント"
    ''' <summary>
    ''' F7 キー押下処理
    ''' </summary>
    Public Overrides Function F7KeyProc() As Boolean
        ' F7 runs the base handling first and then the same save as the save button; errors are
        ' rethrown to the caller instead of being reported here.
        log(clsSysMst.logLevel.logDBG, "F7KeyProc", "Ｆ７キー押下 Start")
        ' Errors go to the caller.
        Try

            'F7KeyProc基本処理
            MyBase.F7KeyProc()

            '保存処理
            Call UpdProc()

        Catch ex As Exception
            ' Rethrown.
            Throw
        End Try

        ' True is returned after the save path completes, including when ChkData stopped it.
        Return True

    End Function
    ''' <summary>
    ''' F5 キー押下処理
    ''' </summary>
    Public Overrides Function F5KeyProc() As Boolean
        ' F5 runs the base handling first and then the same delete flow as the delete button.
        log(clsSysMst.logLevel.logDBG, "F5KeyProc", "Ｆ５キー押下 Start")
        ' Errors go to the caller.
        Try

            'F5KeyProc基本処理
            MyBase.F5KeyProc()

            '削除処理
            Call DelProc()

        Catch ex As Exception
            ' Rethrown.
            Throw
        End Try

        ' True is returned after the delete flow, whatever its outcome.
        Return True

    End Function

    ''' <summary>
    ''' ＥＮＴＥＲキー押下処理
    ''' </summary>
    Public Overrides Function EnterProc() As Boolean
        ' Enter on the grid loads the current row into the panel; anywhere else the base behaviour
        ' applies.
        log(clsSysMst.logLevel.logDBG, "EnterProc", "ＥＮＴＥＲキーによるグリッド入力部反映 Start")
        ' Errors go to the caller.
        Try
            ' The check uses the active control's name, so only the grid itself counts.
            If Me.ActiveControl.Name = Me.dgv017LMS070F010.Name Then
                ' With no valid current cell, Enter falls back to the base handling.
                If dgv017LMS070F010.CurrentCell Is Nothing OrElse dgv017LMS070F010.CurrentCell.ColumnIndex < 0 _
                    OrElse dgv017LMS070F010.CurrentCell.RowIndex < 0 Then
                    ' Base behaviour.
                    Return MyBase.EnterProc()
                End If

                ' Loads the current row into the entry fields.
                SelLTM_LENDCMB()

            Else
                ' Base behaviour for every other control.
                Return MyBase.EnterProc()
            End If

        Catch ex As Exception
            ' Rethrown.
            Throw
        End Try
        ' True once the row has been loaded.
        Return True
    End Function
#End Region
End Class

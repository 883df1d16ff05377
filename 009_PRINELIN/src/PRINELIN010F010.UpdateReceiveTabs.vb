Option Strict Off
Option Explicit On

Imports XCM
Imports XSP

''' <summary>
''' 登録／貸出：更新タブ・受領タブ
''' </summary>
Partial Public Class PRINELIN010F010
    Inherits PRINELIN000F010

#Region "更新"

    ''' <summary>
    ''' 更新一覧の検索（Enter）
    ''' </summary>
    Private Sub srcUpd()
        ' Validation adds every problem to a shared error list first; after both checks, any
        ' errors go to nextErrForm and the search stops before touching the database. On success
        ' the new rows are merged into the grid, and the input box is cleared and refocused for
        ' the next entry.
        log(clsSysMst.logLevel.logDBG, "srcUpd", "（更新）検索処理")
        Try
            ' The item combo is required only outside barcode mode (rdo396), because getUpd binds
            ' cmb204 as the item code only in its non-barcode branch.
            If String.IsNullOrEmpty(cmb204PRINELIN010F010.Text) AndAlso Not rdo396PRINELIN010F010.Checked Then
                addErrList("E0001", cmb204PRINELIN010F010.Name, lbl203PRINELIN010F010.Text)
            End If
            If String.IsNullOrEmpty(msk207PRINELIN010F010.Text) Then
                ' The error label comes from rdoText over the three search-mode radios, so the
                ' message names the active input kind.
                addErrList("E0001", msk207PRINELIN010F010.Name, rdoText(rdo206PRINELIN010F010, rdo393PRINELIN010F010, rdo396PRINELIN010F010))
            End If
            ' Both checks run before this test, so a missing item code and a missing search value
            ' are reported in one pass rather than one at a time.
            If getErrCount() > 0 Then
                nextErrForm()
                Exit Sub
            End If
            If rdo396PRINELIN010F010.Checked Then
                ' This must happen before getUpd, because its NormalSelect branch reads
                ' pdatLendBarcode for both the WHERE fragment and the parameters. In the other
                ' modes the field keeps whatever the last barcode search left, but getUpd does not
                ' read it there.
                pdatLendBarcode = parseLendBarcode(msk207PRINELIN010F010.Text)
            End If
            ' The Finally block restores the default cursor on every path, including validation
            ' exits and exceptions.
            Me.Cursor = Cursors.WaitCursor
            Dim dt As DataTable = getUpd(clsPRINELIN010F020.Enum_SelType.NormalSelect)
            ' With no hits the grid is left as it was. Otherwise blnClear = False merges the rows
            ' into what is already listed, so several searches can accumulate.
            If dt.Rows.Count = 0 Then
                showMsg("E0004")
            Else
                setUpdData(dt, False)
            End If
            ' The input is cleared in both the hit and no-hit cases; only an exception skips this.
            msk207PRINELIN010F010.Text = ""
            msk207PRINELIN010F010.Focus()
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 更新一覧に表示する
    ''' </summary>
    Private Sub setUpdData(ByVal dt As DataTable, ByVal blnClear As Boolean)
        ' Order matters: merge rows, recolor updated rows, refresh the selected and total counts,
        ' then rebuild the input fields and finally the button states from the merged grid.
        mergeGridData(dgv220PRINELIN010F010, setPrimaryKeyMngInfo(dt), blnClear)
        setUpdatedColor(dgv220PRINELIN010F010)
        updDisplayCount(COL_MUPD_SELECTED, dgv220PRINELIN010F010, lbl216PRINELIN010F010, lbl218PRINELIN010F010)
        '一覧の管理物に合わせて入力欄を設定
        Dim strItem As String = cmb204PRINELIN010F010.Text
        ' The first result row decides the item whose titles and combos are shown. Example: a
        ' barcode search with cmb204 blank still configures the fields for the scanned row's
        ' MNGITEM_CD. With no rows it falls back to the combo text, and only row 0 is consulted.
        If dt.Rows.Count > 0 Then strItem = dt.Rows(0)("MNGITEM_CD").ToString
        setUpdItemControls(strItem)
        setControlStyleUpd()
    End Sub

    ''' <summary>
    ''' 更新検索SQL処理（通常・詳細条件・検索結果）
    ''' </summary>
    Public Function getUpd(ByVal SelType As clsPRINELIN010F020.Enum_SelType) As DataTable
        ' The SQL is assembled from fixed fragments: the base select, an extra fragment for
        ' SearchSelect, one WHERE fragment picked by SelType and the mode radios, and the ORDER
        ' clause. The second Select Case must bind exactly the parameters that the chosen fragment
        ' uses, so the two blocks have to change together.
        log(clsSysMst.logLevel.logNML, "getUpd", "（更新）検索処理")
        Dim dt As New DataTable
        Try
            Using db As New XCM.clsDB(clsSysMst.ctlConfigData, False)
                Dim strSql As String = sqlPRINELIN010F010.strSqlSelUpd
                Dim strWhere As String
                If SelType = clsPRINELIN010F020.Enum_SelType.SearchSelect Then
                    strSql &= sqlPRINELIN010F010.strSqlSelUpd_FromSearch
                End If
                Select Case SelType
                    Case clsPRINELIN010F020.Enum_SelType.NormalSelect
                        If rdo396PRINELIN010F010.Checked Then
                            strWhere = getBarcodeWhere(pdatLendBarcode, "MII")
                        ElseIf rdo393PRINELIN010F010.Checked Then
                            strWhere = sqlPRINELIN010F010.strSqlSelUpd_BYOREKI_NO
                        Else
                            strWhere = sqlPRINELIN010F010.strSqlSelUpd_NORMAL
                        End If
                    Case clsPRINELIN010F020.Enum_SelType.SearchSelect
                        strWhere = sqlPRINELIN010F010.strSqlSelUpd_FromSearchWhere
                    Case Else
                        ' Any other SelType (the detail-condition search) takes both its WHERE
                        ' text and, below, its parameters from cliPRINELIN010F020 using the detail
                        ' form frmPRINELIN010F020.
                        strWhere = cliPRINELIN010F020.setDetailSql(frmPRINELIN010F020, True, True, False)
                End Select
                '先頭の AND を除いて WHERE に続ける
                If String.IsNullOrEmpty(strWhere) Then strWhere = " AND 1 = 1"
                ' Replace with Count = 1 drops only the first " AND", so a fragment such as " AND
                ' A = :a AND B = :b" becomes " A = :a AND B = :b" after strSqlSelUpd_Where. An
                ' empty fragment becomes " AND 1 = 1", which turns into " 1 = 1" and matches every
                ' row.
                strSql &= sqlPRINELIN010F010.strSqlSelUpd_Where & Replace(strWhere, " AND", "", , 1)
                strSql &= sqlPRINELIN010F010.strSqlSelUpd_ORDER

                ' setListParamDa binds the parameters common to the list query before the
                ' mode-specific ones are added.
                db.setSQLDa(strSql, False)
                setListParamDa(db)
                db.setParamDa(sqlPRINELIN010F010.prmSELECTED, clsDB.Enum_dbType.INTEGER)
                ' -1 and 0 are VB's integer forms of True and False, so chk210 is passed as a
                ' boolean-style flag.
                db.setValDa(sqlPRINELIN010F010.prmSELECTED, IIf(chk210PRINELIN010F010.Checked, -1, 0), False)
                ' Barcode mode binds only the parsed barcode values. The other normal modes bind
                ' the item code plus the text box value as either BYOREKI_NO (rdo393) or
                ' PATIENT_NO, matching the fragments picked above.
                Select Case SelType
                    Case clsPRINELIN010F020.Enum_SelType.NormalSelect
                        If rdo396PRINELIN010F010.Checked Then
                            setBarcodeParamDa(db, pdatLendBarcode)
                        Else
                            db.setParamDa(sqlPRINELIN010F010.prmMNGITEM_CD, clsDB.Enum_dbType.STRING)
                            db.setValDa(sqlPRINELIN010F010.prmMNGITEM_CD, cmb204PRINELIN010F010.Text)
                            If rdo393PRINELIN010F010.Checked Then
                                db.setParamDa(sqlPRINELIN010F010.prmBYOREKI_NO, clsDB.Enum_dbType.STRING)
                                db.setValDa(sqlPRINELIN010F010.prmBYOREKI_NO, msk207PRINELIN010F010.Text)
                            Else
                                db.setParamDa(sqlPRINELIN010F010.prmPATIENT_NO, clsDB.Enum_dbType.STRING)
                                db.setValDa(sqlPRINELIN010F010.prmPATIENT_NO, msk207PRINELIN010F010.Text)
                            End If
                        End If
                    Case clsPRINELIN010F020.Enum_SelType.SearchSelect
                        setSearchResultParamDa(db)
                        db.setParamDa(sqlPRINELIN010F010.prmMNGITEM_CD, clsDB.Enum_dbType.STRING)
                        ' SearchSelect uses pstrMngItem_Cd rather than the combo text, so it
                        ' filters by the item held in the form field, not whatever is currently
                        ' typed.
                        db.setValDa(sqlPRINELIN010F010.prmMNGITEM_CD, pstrMngItem_Cd)
                    Case Else
                        cliPRINELIN010F020.setDetailParameters(frmPRINELIN010F020, db, True, True, False)
                End Select
                db.execQueryDa(dt)
            End Using
            ' The connection is disposed by the Using block before this return; the table is
            ' passed through setPrimaryKeyMngInfo before it goes back to the caller.
            Return setPrimaryKeyMngInfo(dt)
        Catch ex As Exception
            ' Rethrowing leaves error display to callers such as srcUpd, whose ErrorProc reports
            ' it.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 更新の入力欄を管理物に合わせます。
    ''' </summary>
    Private Sub setUpdItemControls(ByVal strItem As String)
        ' Titles fall back to the constant defaults through getTitle when the item row gives none.
        ' The item code goes through cliCom.getDtItmValue before it is embedded in the DataTable
        ' filter expression.
        Dim dr As DataRow = getMngItemRow(strItem)
        Dim strWhere As String = "MNGITEM_CD = '" & cliCom.getDtItmValue(strItem) & "'"
        lbl222PRINELIN010F010.Text = getTitle(dr, "BYOREKITITLE", BYOREKITITLE_INIT)
        lbl224PRINELIN010F010.Text = getTitle(dr, "DATE1TITLE", DATE1_TEXT)
        lbl226PRINELIN010F010.Text = getTitle(dr, "DATE2TITLE", DATE2_TEXT)
        lbl244PRINELIN010F010.Text = getTitle(dr, "MNGITEMCMB1TITLE", MNG_CMB1_TEXT)
        lbl247PRINELIN010F010.Text = getTitle(dr, "MNGITEMCMB2TITLE", MNG_CMB2_TEXT)
        lbl250PRINELIN010F010.Text = getTitle(dr, "MNGITEMTEXT1TITLE", MNG_TEXT1_TEXT)
        lbl252PRINELIN010F010.Text = getTitle(dr, "MNGITEMTEXT2TITLE", MNG_TEXT2_TEXT)
        chk254PRINELIN010F010.Text = getTitle(dr, "MNGITEMCHK1TITLE", MNG_CHK1_TEXT)
        chk255PRINELIN010F010.Text = getTitle(dr, "MNGITEMCHK2TITLE", MNG_CHK2_TEXT)
        chk256PRINELIN010F010.Text = getTitle(dr, "MNGITEMCHK3TITLE", MNG_CHK3_TEXT)
        chk257PRINELIN010F010.Text = getTitle(dr, "MNGITEMCHK4TITLE", MNG_CHK4_TEXT)
        cmb229PRINELIN010F010.DataSource = filterTable(pdtMngStatus, strWhere)
        cmb232PRINELIN010F010.DataSource = filterTable(pdtKeepLct, strWhere)
        ' The lending combo table holds two lists per item, told apart by DIV_CD: '1' feeds cmb245
        ' and '2' feeds cmb248.
        cmb245PRINELIN010F010.DataSource = filterTable(pdtLendCmb, strWhere & " AND DIV_CD = '1'")
        cmb248PRINELIN010F010.DataSource = filterTable(pdtLendCmb, strWhere & " AND DIV_CD = '2'")
        ' The combos are rebound on every call, unlike the receive tab, which skips rebinding when
        ' the item has not changed.
        For Each c As ComboBox In New ComboBox() {cmb229PRINELIN010F010, cmb232PRINELIN010F010, cmb245PRINELIN010F010, cmb248PRINELIN010F010}
            clearCombo(c)
        Next
        ' Required-field styling runs after the status combo is rebound; the status combo's change
        ' handler calls it again.
        setUpdRequiredControl()
    End Sub

    ''' <summary>
    ''' 更新(F7)
    ''' </summary>
    Private Sub btn265PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn265PRINELIN010F010.Click
        log(clsSysMst.logLevel.logNML, "btn265PRINELIN010F010_Click", "更新ボタンクリックイベント")
        Try
            ' EndEdit commits a pending checkbox edit so the selection count below sees it.
            dgv220PRINELIN010F010.EndEdit()
            If countSelected(dgv220PRINELIN010F010, True) = 0 Then
                showMsg("E0005")
                Exit Sub
            End If
            ' A result of 1 is treated as the first receiving date (dte238) being later than the
            ' last (dte240); the update is refused with E0003.
            If CmpReceivingDt(dateText(dte238PRINELIN010F010), dateText(dte240PRINELIN010F010)) = 1 Then
                addErrList("E0003", dte238PRINELIN010F010.Name, lbl237PRINELIN010F010.Text, New String() {"初回受領日が最終受領日を超えた", "更新"})
                nextErrForm()
                Exit Sub
            End If
            If confMsg("Q0005", New String() {"更新", Nothing}) <> MsgBoxResult.Yes Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            ' If updMngItemInfo returns False, the grid and controls are left unchanged and no
            ' success message is shown.
            If updMngItemInfo() Then
                setUpdatedColor(dgv220PRINELIN010F010)
                ' Re-evaluated after recoloring, so once hasUpdatedRow reports an updated row the
                ' selection and update controls lock and btn272/btn273 open.
                setControlStyleUpd()
                showMsg("I0006", New String() {"更新", Nothing})
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cmb229PRINELIN010F010_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmb229PRINELIN010F010.SelectedIndexChanged
        Try
            ' SelectedIndexChanged can fire while DataSource is being assigned or before the
            ' master tables are loaded; the guard skips styling until pdtMngItem exists.
            If pdtMngItem Is Nothing Then Exit Sub
            setUpdRequiredControl()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 更新タブのコントロールの状態
    ''' </summary>
    Private Sub setControlStyleUpd()
        ' Button states come from two flags. Example: rows present and none updated enables
        ' everything except btn272/btn273; after an update only btn213, btn215, btn272 and btn273
        ' remain enabled. An empty grid disables all the row-dependent controls.
        Dim blnRows As Boolean = dgv220PRINELIN010F010.Rows.Count > 0
        Dim blnUpdated As Boolean = hasUpdatedRow(dgv220PRINELIN010F010)
        btn211PRINELIN010F010.Enabled = blnRows AndAlso Not blnUpdated
        btn212PRINELIN010F010.Enabled = blnRows AndAlso Not blnUpdated
        btn213PRINELIN010F010.Enabled = blnRows
        btn214PRINELIN010F010.Enabled = blnRows AndAlso Not blnUpdated
        btn215PRINELIN010F010.Enabled = blnRows
        btn265PRINELIN010F010.Enabled = blnRows AndAlso Not blnUpdated
        grp221PRINELIN010F010.Enabled = blnRows AndAlso Not blnUpdated
        btn272PRINELIN010F010.Enabled = blnUpdated
        btn273PRINELIN010F010.Enabled = blnUpdated
    End Sub

    '一覧の操作ボタン（更新）
    Private Sub btn211PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn211PRINELIN010F010.Click
        setAllSelected(dgv220PRINELIN010F010, True)
    End Sub
    Private Sub btn212PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn212PRINELIN010F010.Click
        setAllSelected(dgv220PRINELIN010F010, False)
    End Sub
    Private Sub btn213PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn213PRINELIN010F010.Click
        sortGrid(dgv220PRINELIN010F010)
    End Sub
    Private Sub btn214PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn214PRINELIN010F010.Click
        ' Rows that are not selected are removed, then refreshCount updates the count labels for
        ' the smaller grid.
        delUnSelectRow(dgv220PRINELIN010F010)
        refreshCount(dgv220PRINELIN010F010)
    End Sub
    Private Sub btn215PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn215PRINELIN010F010.Click
        clearGrid(dgv220PRINELIN010F010)
        refreshCount(dgv220PRINELIN010F010)
    End Sub
    '詳細条件（更新）
    Private Sub btn209PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn209PRINELIN010F010.Click
        ' emptyToNothing passes Nothing instead of an empty string when no item is chosen; the
        ' receive tab always passes Nothing.
        exeShownPRINELIN010F020(False, emptyToNothing(cmb204PRINELIN010F010.Text))
    End Sub

#End Region

#Region "受領"

    ''' <summary>
    ''' 受領一覧の検索（Enter）
    ''' </summary>
    Private Sub srcRcv()
        ' The rules differ from the update tab: when chk402 is checked, an item in cmb403 is
        ' required and the search value may be empty. Example: chk402 on, cmb403 set, msk407 blank
        ' passes validation; chk402 off with msk407 blank fails.
        log(clsSysMst.logLevel.logDBG, "srcRcv", "（受領）検索処理")
        Try
            If chk402PRINELIN010F010.Checked AndAlso String.IsNullOrEmpty(cmb403PRINELIN010F010.Text) Then
                addErrList("E0001", cmb403PRINELIN010F010.Name, chk402PRINELIN010F010.Text)
            End If
            If String.IsNullOrEmpty(msk407PRINELIN010F010.Text) AndAlso Not chk402PRINELIN010F010.Checked Then
                addErrList("E0001", msk407PRINELIN010F010.Name, rdoText(rdo405PRINELIN010F010, rdo406PRINELIN010F010, rdo488PRINELIN010F010))
            End If
            If getErrCount() > 0 Then
                nextErrForm()
                Exit Sub
            End If
            If rdo488PRINELIN010F010.Checked Then
                ' As on the update tab, the barcode is parsed into pdatLendBarcode before getRcv
                ' runs.
                pdatLendBarcode = parseLendBarcode(msk407PRINELIN010F010.Text)
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim dt As DataTable = getRcv(clsPRINELIN010F020.Enum_SelType.NormalSelect)
            If dt.Rows.Count = 0 Then
                showMsg("E0004")
            Else
                setRcvData(dt, False)
            End If
            msk407PRINELIN010F010.Text = ""
            msk407PRINELIN010F010.Focus()
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 受領一覧に表示する
    ''' </summary>
    Private Sub setRcvData(ByVal dt As DataTable, ByVal blnClear As Boolean)
        ' Unlike setUpdData, the item input fields are not rebuilt here; only the grid, colors,
        ' counts and button states are refreshed.
        mergeGridData(dgv420PRINELIN010F010, setPrimaryKeyMngInfo(dt), blnClear)
        setUpdatedColor(dgv420PRINELIN010F010)
        updDisplayCount(COL_RECV_SELECTED, dgv420PRINELIN010F010, lbl416PRINELIN010F010, lbl418PRINELIN010F010)
        setControlStyleRcv()
    End Sub

    ''' <summary>
    ''' 受領(F7)
    ''' </summary>
    Private Sub btn476PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn476PRINELIN010F010.Click
        log(clsSysMst.logLevel.logNML, "btn476PRINELIN010F010_Click", "受領ボタンクリックイベント")
        Try
            ' EndEdit commits a pending checkbox edit before the selection count is taken.
            dgv420PRINELIN010F010.EndEdit()
            If countSelected(dgv420PRINELIN010F010, True) = 0 Then
                showMsg("E0005")
                Exit Sub
            End If
            ' Which date is required depends on the group: with grp421 enabled dte452 must be
            ' filled, otherwise dte462. Date.MinValue is taken as an empty date.
            If grp421PRINELIN010F010.Enabled Then
                If dte452PRINELIN010F010.DateValue = Date.MinValue Then
                    addErrList("E0001", dte452PRINELIN010F010.Name, lbl451PRINELIN010F010.Text)
                End If
            ElseIf dte462PRINELIN010F010.DateValue = Date.MinValue Then
                addErrList("E0001", dte462PRINELIN010F010.Name, lbl461PRINELIN010F010.Text)
            End If
            If getErrCount() > 0 Then
                nextErrForm()
                Exit Sub
            End If
            ' chkRcvIchiran runs after the field checks and before confirmation; a False result
            ' ends the click with nothing saved.
            If Not chkRcvIchiran() Then Exit Sub
            If confMsg("Q0005", New String() {"受領", Nothing}) <> MsgBoxResult.Yes Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            If rcvMngItemInfo() Then
                setUpdatedColor(dgv420PRINELIN010F010)
                setControlStyleRcv()
                showMsg("I0006", New String() {"受領", Nothing})
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' （受領）管理物１種類の場合の入力欄（見出し・一覧・既定値）
    ''' </summary>
    Private Sub setRcv_MngItem_UpdItem(ByVal dr As DataRow)
        ' Titles are refreshed on every call, but the four combos are rebound only when the item
        ' differs from m_RcvMngItemCmbBeforeValue.
        Dim strItem As String = dr("MNGITEM_CD").ToString
        Dim strWhere As String = "MNGITEM_CD = '" & cliCom.getDtItmValue(strItem) & "'"
        lbl422PRINELIN010F010.Text = getTitle(dr, "BYOREKITITLE", BYOREKITITLE_INIT)
        lbl424PRINELIN010F010.Text = getTitle(dr, "DATE1TITLE", DATE1_TEXT)
        lbl426PRINELIN010F010.Text = getTitle(dr, "DATE2TITLE", DATE2_TEXT)
        lbl434PRINELIN010F010.Text = getTitle(dr, "MNGITEMCMB1TITLE", MNG_CMB1_TEXT)
        lbl448PRINELIN010F010.Text = getTitle(dr, "MNGITEMCMB2TITLE", MNG_CMB2_TEXT)
        lbl437PRINELIN010F010.Text = getTitle(dr, "MNGITEMTEXT1TITLE", MNG_TEXT1_TEXT)
        lbl439PRINELIN010F010.Text = getTitle(dr, "MNGITEMTEXT2TITLE", MNG_TEXT2_TEXT)
        chk444PRINELIN010F010.Text = getTitle(dr, "MNGITEMCHK1TITLE", MNG_CHK1_TEXT)
        chk445PRINELIN010F010.Text = getTitle(dr, "MNGITEMCHK2TITLE", MNG_CHK2_TEXT)
        chk446PRINELIN010F010.Text = getTitle(dr, "MNGITEMCHK3TITLE", MNG_CHK3_TEXT)
        chk447PRINELIN010F010.Text = getTitle(dr, "MNGITEMCHK4TITLE", MNG_CHK4_TEXT)
        ' Example: two calls in a row for the same item: the first rebinds the combos and applies
        ' the defaults, and the second only resets titles, so the user's combo choices survive.
        ' btn414 resets the stored value to force a rebind.
        If m_RcvMngItemCmbBeforeValue = strItem Then Exit Sub
        m_RcvMngItemCmbBeforeValue = strItem
        cmb429PRINELIN010F010.DataSource = filterTable(pdtMngStatus, strWhere)
        cmb432PRINELIN010F010.DataSource = filterTable(pdtKeepLct, strWhere)
        cmb435PRINELIN010F010.DataSource = filterTable(pdtLendCmb, strWhere & " AND DIV_CD = '1'")
        cmb449PRINELIN010F010.DataSource = filterTable(pdtLendCmb, strWhere & " AND DIV_CD = '2'")
        For Each c As ComboBox In New ComboBox() {cmb429PRINELIN010F010, cmb432PRINELIN010F010, cmb435PRINELIN010F010, cmb449PRINELIN010F010}
            clearCombo(c)
        Next
        '受領の既定値（受領の管理状況・保管場所）
        Dim strStatus As String = GetRcvMngStatusCd(strItem)
        If Not String.IsNullOrEmpty(strStatus) Then cliCom.setComboValue(cmb429PRINELIN010F010, strStatus)
        Dim strKeep As String = GetRcvKeepLctCd(strItem)
        If Not String.IsNullOrEmpty(strKeep) Then cliCom.setComboValue(cmb432PRINELIN010F010, strKeep)
    End Sub

    ''' <summary>
    ''' （受領）必須の見出しの色
    ''' </summary>
    Private Sub setRcvRequiredControl()
        ' Both date labels are marked as required even though the receive click checks only one of
        ' them, chosen by whether grp421 is enabled.
        lbl451PRINELIN010F010.ForeColor = CR_NEEDFORECOLOR
        lbl461PRINELIN010F010.ForeColor = CR_NEEDFORECOLOR
    End Sub

    Private Sub chk402PRINELIN010F010_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chk402PRINELIN010F010.CheckedChanged
        Try
            ' The item combo is usable only when the item-search check is on, matching the
            ' validation in srcRcv.
            cmb403PRINELIN010F010.Enabled = chk402PRINELIN010F010.Checked
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    '一覧の操作ボタン（受領）
    Private Sub btn410PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn410PRINELIN010F010.Click
        setAllSelected(dgv420PRINELIN010F010, True)
    End Sub
    Private Sub btn411PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn411PRINELIN010F010.Click
        setAllSelected(dgv420PRINELIN010F010, False)
    End Sub
    Private Sub btn412PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn412PRINELIN010F010.Click
        sortGrid(dgv420PRINELIN010F010)
    End Sub
    Private Sub btn413PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn413PRINELIN010F010.Click
        delUnSelectRow(dgv420PRINELIN010F010)
        refreshCount(dgv420PRINELIN010F010)
    End Sub
    Private Sub btn414PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn414PRINELIN010F010.Click
        clearGrid(dgv420PRINELIN010F010)
        ' Clearing the stored item forces the next setRcv_MngItem_UpdItem call to rebind the
        ' combos and reapply the defaults.
        m_RcvMngItemCmbBeforeValue = Nothing
        refreshCount(dgv420PRINELIN010F010)
    End Sub
    '詳細条件（受領）
    Private Sub btn408PRINELIN010F010_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn408PRINELIN010F010.Click
        ' The receive tab opens the detail-condition form without a preset item code.
        exeShownPRINELIN010F020(False, Nothing)
    End Sub

#End Region

End Class

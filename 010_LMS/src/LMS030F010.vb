Imports XCM
Imports XSP
Imports XCM.clsSysMst
Imports XCM.clsMisc

''' <summary>
''' 管理物管理状況画面（LTM_MNGITEMMNGSTATUS）。管理物ごとの管理状況を一覧から選ぶか、管理物と
''' コードを入力して読み込み、管理物＋コードで追加・更新・削除します。
''' </summary>
''' <remarks></remarks>
Public Class LMS030F010

    ''' <summary>呼出元Form</summary>
    Private pFrm As frmBase = Nothing
    ''' <summary>
    ''' Used only during load, as the source of the item list bound to the combo; it is released
    ''' when the form closes.
    ''' </summary>
    Private cliLTM_MNGITEM As New clsLTM_MNGITEM
    ''' <summary>
    ''' Created in Load to set the grid's row height. It is dropped on closing.
    ''' </summary>
    Private cliGridStyle As clsGridStyle = Nothing
    ''' <summary>
    ''' フォーカス取得時・読込み時の管理物コードと管理状況コード（Validated で変更の有無を判定）
    ''' </summary>
    Private MngItem_tmp As String
    ''' <summary>
    ''' The combo's snapshot is compared with plain &lt;&gt;, so it is case-sensitive. The code's
    ''' snapshot is compared ignoring case, kana type and width. Both are refreshed after a grid row
    ''' is loaded, so a loaded row does not count as an edit.
    ''' </summary>
    Private MngStatus_tmp As String

    ''' <summary>
    ''' 呼出元Formの参照をセット
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>呼出元Formから呼出をされます。</remarks>
    Private Sub LMS030F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A form disposed before its Load event skips all setup.
        If IsDisposed = True Then Exit Sub

        log(logLevel.logNML, "LMS030F010_Load", "管理物管理状況マスタ画面＿初期設定 Start")

        ' A failure anywhere in setup is reported, and then CancelProc is called instead of
        ' leaving a half-initialised screen.
        Try
            '親フォームの保持
            pFrm = CType(Me.Owner, frmBase)
            '行間隔設定(パフォーマンス向上)
            cliGridStyle = New clsGridStyle
            cliGridStyle.setGridHeight(dgv021LMS030F010)

            ' The combo shows and stores the item code, with the name as the extra display member.
            ' The members are set before DataSource so the binding uses them from the start.
            cmb002LMS030F010.DisplayMember = "MNGITEM_CD"
            cmb002LMS030F010.DisplayMemberEx = "MNGITEM_NM"
            cmb002LMS030F010.ValueMember = "MNGITEM_CD"
            cmb002LMS030F010.DataSource = cliLTM_MNGITEM.getMngItemList
            ' Called after DataSource is assigned, so it works against the loaded item list.
            cmb002LMS030F010.setDropDownWidth()

            ' Only the designer columns are shown, so the colour component columns of the query
            ' result stay hidden but remain readable from each bound row.
            dgv021LMS030F010.AutoGenerateColumns = False
            ' The full list is read once here. Later narrowing to one item is done with
            ' DefaultView.RowFilter, not with a new query.
            dgv021LMS030F010.DataSource = getAllMngStatus()
            ' ColorSet reads each row's DataBoundItem, so it must run after the grid is bound.
            ColorSet()

            ''印刷制御_レポートテーブル
            pRepId = clsReportMastFunc.Enum_ReportId.LMS030R010

        Catch ex As Exception
            ' The error is shown first, and then the form's cancel handling runs.
            Call ErrorProc(ex, True)
            Call CancelProc()
        End Try

    End Sub

    ''' <summary>
    ''' 閉じる時処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LMS030F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        log(logLevel.logNML, "LMS030F010_FormClosing", "管理物管理状況マスタ画面＿閉じる Start")

        ' The Finally block clears every reference and unbinds the grid, even if backForm throws.
        Try
            'メモリ解放処理を設定
            setCloseFlg()

            'Parent Formのフォーカスを処理
            pFrm.backForm(False)

        Catch ex As Exception
            Call ErrorProc(ex, True)

        Finally
            pFrm = Nothing
            cliGridStyle = Nothing
            cliLTM_MNGITEM = Nothing
            MngItem_tmp = Nothing
            MngStatus_tmp = Nothing
            dgv021LMS030F010.DataSource = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 保存ボタンクリック時
    ''' </summary>
    Private Sub btn006LMS000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn006LMS000F010.Click
        ' Exceptions rethrown by the database methods are caught and reported here.
        log(logLevel.logNML, "btn006LMS000F010_Click", "保存ボタンクリック Start")
        Try
            UpdProc()
        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 削除ボタンクリック時
    ''' </summary>
    Private Sub btn007LMS000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn007LMS000F010.Click
        ' As with save, any exception from the delete path ends up in ErrorProc.
        log(logLevel.logNML, "btn007LMS000F010_Click", "削除ボタンクリック Start")
        Try
            DelProc()
        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 色コードボタンクリック時
    ''' </summary>
    Private Sub btn013LMS030F010_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn013LMS030F010.Click
        log(logLevel.logNML, "btn013LMS030F010_Click", "色コードボタンクリック Start")
        Try
            ' The dialog opens on the swatch's current colour. Only OK changes it. The swatch's
            ' BackColor is what UpdLTM_MNGITEMMNGSTATUS later splits into the R, G and B values to
            ' save.
            Using dlg As New ColorDialog
                dlg.Color = lbl014LMS030F010.BackColor
                If dlg.ShowDialog() = DialogResult.OK Then
                    lbl014LMS030F010.BackColor = dlg.Color
                End If
            End Using
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 管理状況入力時（色見本に表示）
    ''' </summary>
    Private Sub txt007LMS030F010_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt007LMS030F010.TextChanged
        Try
            ' The name text is mirrored onto the swatch so the name is shown on the chosen colour.
            ' Clearing the name, for example in delInput, blanks the swatch text as well.
            lbl014LMS030F010.Text = txt007LMS030F010.Text
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Gridダブルクリック時
    ''' </summary>
    Private Sub dgv021LMS030F010_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv021LMS030F010.CellDoubleClick
        ' Header cells have a row or column index of -1, so those double-clicks are ignored.
        log(logLevel.logNML, "dgv021LMS030F010_CellDoubleClick", "管理物管理状況一覧データグリッドダブルクリック Start")
        Try
            'ヘッダークリック時はスルーする
            If Not (e.RowIndex > -1 AndAlso e.ColumnIndex > -1) Then
                Exit Sub
            End If

            '管理物管理状況情報表示
            SelLTM_MNGITEMMNGSTATUS()

            ' The snapshots are taken after the row is loaded. When focus later leaves the combo
            ' or the code box, Validated then sees no change and does not clear or reload the
            ' fields.
            MngItem_tmp = cmb002LMS030F010.Text
            MngStatus_tmp = txt005LMS030F010.Text
        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 管理物ＧＯＴフォーカス時
    ''' </summary>
    Private Sub cmb002LMS030F010_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb002LMS030F010.GotFocus
        Try
            ' Taken on focus, so Validated can tell whether the user actually changed the item.
            MngItem_tmp = cmb002LMS030F010.Text
        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 管理物コードコンボ選択時
    ''' </summary>
    Private Sub cmb002LMS030F010_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb002LMS030F010.Validated
        log(logLevel.logNML, "cmb002LMS030F010_Validated", "管理物コンボ選択 Start")
        Try
            ' When the item changes, for example from A to B, all inputs except the item are
            ' cleared. The grid is then filtered to B's rows. Because the code is now empty,
            ' getGridCount returns 0 and row 0 is selected if one exists.
            If MngItem_tmp <> cmb002LMS030F010.Text Then
                delInput()
                'グリッドSHOW
                setDgvRowVisible(cmb002LMS030F010.Text)
                '一覧反映
                selGridRecord(0, 0)

                MngItem_tmp = cmb002LMS030F010.Text
            End If
        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 管理状況コードフォーカス時
    ''' </summary>
    Private Sub txt005LMS030F010_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt005LMS030F010.GotFocus
        Try
            ' Taken on focus, so the Validated handler below can tell whether the code changed.
            MngStatus_tmp = txt005LMS030F010.Text
        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 管理状況コード入力時
    ''' </summary>
    Private Sub txt005LMS030F010_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt005LMS030F010.Validated
        log(logLevel.logNML, "txt005LMS030F010_Validated", "管理状況コード入力 Start")
        Try
            ' Exits without reloading when the code is empty, or when it differs only in case,
            ' kana type or width. For example, "ab" and "ＡＢ" compare equal. An empty code leaves
            ' the snapshot unchanged.
            If System.Globalization.CultureInfo.CurrentCulture.CompareInfo.Compare(MngStatus_tmp, txt005LMS030F010.Text, Globalization.CompareOptions.IgnoreCase Or Globalization.CompareOptions.IgnoreKanaType Or Globalization.CompareOptions.IgnoreWidth) = 0 _
                OrElse txt005LMS030F010.Text = Nothing Then
                Exit Sub
            End If

            '一覧の値を表示
            setInput()
            'グリッドSHOW
            setDgvRowVisible(cmb002LMS030F010.Text)
            '一覧反映
            selGridRecord(0, 0)

            ' Recorded only after the reload, so a Validated event that exits early keeps the
            ' earlier snapshot.
            MngStatus_tmp = txt005LMS030F010.Text
        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 一覧ソート後発生処理
    ''' </summary>
    Private Sub dgv021LMS030F010_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv021LMS030F010.Sorted
        Try
            ' Sorting a bound grid rebuilds its rows and drops the per-cell styles, so the colours
            ' are reapplied. The item filter is reapplied too, and that call also runs ColorSet.
            ColorSet()
            setDgvRowVisible(cmb002LMS030F010.Text)
        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try
    End Sub

#Region "更新処理"

    ''' <summary>
    ''' 保存（登録・更新）処理
    ''' </summary>
    Private Sub UpdProc()
        ' Order: validate, insert or update, re-query, reapply colours and filter, select the
        ' saved row, then clear the inputs.
        log(logLevel.logDBG, "UpdProc", "管理物管理状況追加・更新処理 Start")

        ' On any validation error nothing is written, and the error list has already been shown.
        If ChkData() = False Then
            Return
        End If

        Call UpdLTM_MNGITEMMNGSTATUS()

        ' A new DataTable replaces the old one, which discards the previous RowFilter and cell
        ' styles. That is why colours and the item filter are set again straight after.
        dgv021LMS030F010.DataSource = getAllMngStatus()
        ColorSet()
        ' The saved row is selected while its code is still in the input, which is why clearing
        ' comes only after selection.
        setDgvRowVisible(cmb002LMS030F010.Text)

        '一覧反映
        selGridRecord(0, 0)

        '全項目をクリアする
        delInput()

        ' Focus returns to the code box for the next entry. The item stays selected because
        ' delInput keeps it.
        txt005LMS030F010.Select()

    End Sub

    ''' <summary>
    ''' 項目チェック
    ''' </summary>
    Private Function ChkData() As Boolean
        ' Returns True only when every control validates and no required-field or character errors
        ' were collected.
        log(logLevel.logDBG, "ChkData", "入力チェック Start")

        '全てのコントロール(子コントロール含む)に対する入力チェック
        If Me.ValidateChildren = False Then
            ' A control whose Validating handler cancelled stops the save before the field checks.
            ' ValidateChildren also raises the Validated handlers above, which can reload or clear
            ' fields.
            Return False
        End If

        '必須項目チェック
        If String.IsNullOrEmpty(cmb002LMS030F010.Text) Then
            ' Errors accumulate rather than returning early, so every missing field is reported in
            ' one list. Each entry carries the message id, the control name and its label text.
            addErrList("E0001", cmb002LMS030F010.Name, lbl001LMS030F010.Text)
        End If
        If String.IsNullOrEmpty(txt005LMS030F010.Text) Then
            addErrList("E0001", txt005LMS030F010.Name, lbl004LMS030F010.Text)
        ElseIf chkSjis(txt005LMS030F010.Text) = False Then
            ' A non-empty code that fails chkSjis gets E0021, with 特殊文字 as the extra message text.
            addErrList("E0021", txt005LMS030F010.Name, lbl004LMS030F010.Text, New String() {"特殊文字", Nothing})
        End If
        If String.IsNullOrEmpty(txt007LMS030F010.Text) Then
            addErrList("E0001", txt007LMS030F010.Name, lbl006LMS030F010.Text)
        End If
        ' The item, code, txt007 and txt009 are required. Display order, colour and the three
        ' fixed codes may be left empty.
        If String.IsNullOrEmpty(txt009LMS030F010.Text) Then
            addErrList("E0001", txt009LMS030F010.Name, lbl008LMS030F010.Text)
        End If

        '入力チェックエラーが存在する場合は、エラー画面遷移
        If getErrCount() > 0 Then
            ' Moves to the error screen that lists the collected errors, and reports failure to
            ' UpdProc.
            nextErrForm()
            Return False
        End If
        Return True

    End Function

#End Region

    ''' <summary>
    ''' 管理物管理状況マスタ追加・更新
    ''' </summary>
    Private Sub UpdLTM_MNGITEMMNGSTATUS()
        ' Looks up the row by item and code. If no row is found it inserts, and if exactly one is
        ' found it updates. Any database error rolls back an open transaction and is rethrown to
        ' the caller.
        log(logLevel.logDBG, "UpdLTM_MNGITEMMNGSTATUS", "管理物管理状況マスタ更新 Start")

        ' Receives the rows from the key lookup. Only the row count is used.
        Dim datas As New ArrayList

        Using cliDB As New clsDB(ctlConfigData, False)
            Try
                ' SELECT　実行
                cliDB.setSQL(sqlLMS030F010.sqlSel4Upd_PKey, False)
                cliDB.setParam(sqlLMS030F010.prmMNGITEM_CD, clsDB.Enum_dbType.STRING)
                cliDB.setParam(sqlLMS030F010.prmMNGSTATUS_CD, clsDB.Enum_dbType.STRING)
                cliDB.setVal(sqlLMS030F010.prmMNGITEM_CD, Me.cmb002LMS030F010.Text)
                cliDB.setVal(sqlLMS030F010.prmMNGSTATUS_CD, Me.txt005LMS030F010.Text)

                ' 0件は登録、1件は更新
                Select Case cliDB.execQuery(GetType(datLMS030F010_Rec), datas, True)
                    Case 0
                        cliDB.setSQL(sqlLMS030F010.sqlIns, False)
                    Case 1
                        cliDB.setSQL(sqlLMS030F010.sqlUpd, False)
                    Case Else
                        Exit Sub
                End Select

                ' The insert and update statements share one parameter set, declared and filled
                ' the same way for both.
                cliDB.setParam(sqlLMS030F010.prmMNGITEM_CD, clsDB.Enum_dbType.STRING)
                cliDB.setParam(sqlLMS030F010.prmMNGSTATUS_CD, clsDB.Enum_dbType.STRING)
                cliDB.setParam(sqlLMS030F010.prmMNGSTATUS_NM, clsDB.Enum_dbType.STRING)
                cliDB.setParam(sqlLMS030F010.prmMNGSTATUS_RNM, clsDB.Enum_dbType.STRING)
                cliDB.setParam(sqlLMS030F010.prmCOLOR_CD_R, clsDB.Enum_dbType.INTEGER)
                cliDB.setParam(sqlLMS030F010.prmCOLOR_CD_G, clsDB.Enum_dbType.INTEGER)
                cliDB.setParam(sqlLMS030F010.prmCOLOR_CD_B, clsDB.Enum_dbType.INTEGER)
                cliDB.setParam(sqlLMS030F010.prmDSPORDER, clsDB.Enum_dbType.NUMBER)
                cliDB.setParam(sqlLMS030F010.prmFIXED_CD1, clsDB.Enum_dbType.STRING)
                cliDB.setParam(sqlLMS030F010.prmFIXED_CD2, clsDB.Enum_dbType.STRING)
                cliDB.setParam(sqlLMS030F010.prmFIXED_CD3, clsDB.Enum_dbType.STRING)
                cliDB.setParam(sqlLMS030F010.prmLASTUPDUSER_CD, clsDB.Enum_dbType.STRING)
                cliDB.setParam(sqlLMS030F010.prmLASTUPD_DT, clsDB.Enum_dbType.DATE)

                ''Insert、Update共通項目
                cliDB.setVal(sqlLMS030F010.prmMNGITEM_CD, Me.cmb002LMS030F010.Text)
                cliDB.setVal(sqlLMS030F010.prmMNGSTATUS_CD, Me.txt005LMS030F010.Text)
                cliDB.setVal(sqlLMS030F010.prmMNGSTATUS_NM, Me.txt007LMS030F010.Text)
                cliDB.setVal(sqlLMS030F010.prmMNGSTATUS_RNM, Me.txt009LMS030F010.Text)
                ' The colour is read from the swatch's BackColor. After delInput this is white, so
                ' an unchanged swatch saves 255, 255, 255.
                cliDB.setVal(sqlLMS030F010.prmCOLOR_CD_R, CInt(lbl014LMS030F010.BackColor.R), False)
                cliDB.setVal(sqlLMS030F010.prmCOLOR_CD_G, CInt(lbl014LMS030F010.BackColor.G), False)
                cliDB.setVal(sqlLMS030F010.prmCOLOR_CD_B, CInt(lbl014LMS030F010.BackColor.B), False)
                ' An empty display order is passed as null. Otherwise the number goes through
                ' CInt, which rounds to even: 2.5 becomes 2 and 3.5 becomes 4.
                cliDB.setVal(sqlLMS030F010.prmDSPORDER, CInt(Me.num011LMS030F010.DblValue), String.IsNullOrEmpty(Me.num011LMS030F010.Text))
                cliDB.setVal(sqlLMS030F010.prmFIXED_CD1, Me.txt016LMS030F010.Text)
                cliDB.setVal(sqlLMS030F010.prmFIXED_CD2, Me.txt018LMS030F010.Text)
                cliDB.setVal(sqlLMS030F010.prmFIXED_CD3, Me.txt020LMS030F010.Text)
                ' The user and time are stamped on every insert or update, using local time.
                cliDB.setVal(sqlLMS030F010.prmLASTUPDUSER_CD, getLoginId)
                cliDB.setVal(sqlLMS030F010.prmLASTUPD_DT, DateTime.Now)

                cliDB.execNonQuery()

            Catch ex As Exception
                ' Rolls back only when a transaction is open. The exception is then rethrown so
                ' the button or key handler reports it.
                If cliDB.statTran = True Then
                    cliDB.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                End If
                Throw
            End Try
        End Using

    End Sub

#Region "削除処理"

    ''' <summary>
    ''' Deletes only when exactly one row matches the item and code. The user must confirm first,
    ''' and after deleting the list is reloaded with a neighbouring row selected.
    ''' </summary>
    Private Sub DelProc()
        log(logLevel.logDBG, "DelProc", "管理物管理状況削除処理 Start")

        ' 管理物とコードに一致する一覧の行が 1 件の場合だけ削除する
        If chkDataCount() = True Then

            ' The second button is the default, so pressing Enter does not confirm the delete by
            ' accident.
            If confMsg("Q0005", MessageBoxDefaultButton.Button2, New String() {"削除", Nothing}) = MsgBoxResult.Yes Then

                ' The row position is taken before deleting, because the row is gone once the list
                ' is reloaded.
                Dim gridNowCount As Integer = getGridCount()

                DelLTM_MNGITEMMNGSTATUS()

                dgv021LMS030F010.DataSource = getAllMngStatus()
                ColorSet()

                ' selGridRecord with mode 1 uses this position. If it equals the new row count
                ' (the last row was deleted), the new last row is selected. If it is smaller, the
                ' row that moved into its place is selected. Position 0 selects nothing.
                selGridRecord(gridNowCount, 1)

                ' The reloaded table has no filter until this call restricts it to the current
                ' item again.
                setDgvRowVisible(cmb002LMS030F010.Text)

                '全項目をクリアする
                delInput()
            End If
        Else
            ' Zero or several matches with both keys filled gives I0001. A missing item or code
            ' gives E0005.
            If cmb002LMS030F010.Text <> Nothing AndAlso txt005LMS030F010.Text <> Nothing Then
                showMsg("I0001")
            Else
                showMsg("E0005")
            End If
        End If

        ' Focus goes back to the code box in every outcome, confirmed or not.
        txt005LMS030F010.Select()

    End Sub

    ''' <summary>
    ''' 管理物管理状況マスタ削除
    ''' </summary>
    Private Sub DelLTM_MNGITEMMNGSTATUS()
        log(logLevel.logDBG, "DelLTM_MNGITEMMNGSTATUS", "管理物管理状況マスタ削除 Start")

        ' Unlike the save path, the delete runs inside an explicit transaction that is committed
        ' only after the statement succeeds.
        Using cliDB As New clsDB(ctlConfigData, False)
            Try
                'トランザクション開始
                cliDB.ctlTran(clsDB.Enum_TranCtl.tranStart)

                cliDB.setSQL(sqlLMS030F010.sqlDel, False)
                cliDB.setParam(sqlLMS030F010.prmMNGITEM_CD, clsDB.Enum_dbType.STRING)
                cliDB.setParam(sqlLMS030F010.prmMNGSTATUS_CD, clsDB.Enum_dbType.STRING)
                cliDB.setVal(sqlLMS030F010.prmMNGITEM_CD, cmb002LMS030F010.Text)
                cliDB.setVal(sqlLMS030F010.prmMNGSTATUS_CD, txt005LMS030F010.Text)
                cliDB.execNonQuery(False)

                'コミット
                cliDB.ctlTran(clsDB.Enum_TranCtl.tranCom)

            Catch ex As Exception
                If cliDB.statTran = True Then
                    cliDB.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                End If
                Throw
            End Try
        End Using

    End Sub

#End Region

#Region "共通"

    ''' <summary>
    ''' 管理物管理状況情報取得（一覧の選択行を入力欄に表示）
    ''' </summary>
    Private Sub SelLTM_MNGITEMMNGSTATUS()
        log(logLevel.logDBG, "SelLTM_MNGITEMMNGSTATUS", "管理物管理状況マスタ表示 Start")

        ' Does nothing when there is no current cell or it lies in a header.
        If dgv021LMS030F010.CurrentCell Is Nothing OrElse dgv021LMS030F010.CurrentCell.ColumnIndex < 0 _
        OrElse dgv021LMS030F010.CurrentCell.RowIndex < 0 _
        Then Exit Sub

        ' Rows whose bound item is not a DataRowView are skipped.
        Dim drv As DataRowView = TryCast(dgv021LMS030F010.CurrentRow.DataBoundItem, DataRowView)
        If drv Is Nothing Then Exit Sub

        setInputRow(drv.Row)

    End Sub

    ''' <summary>
    ''' 行の値を入力欄に表示
    ''' </summary>
    Private Sub setInputRow(ByVal row As DataRow)
        ' DBNull values become empty text through ToString. Setting txt007 also updates the swatch
        ' text through its TextChanged handler.
        cmb002LMS030F010.Text = row(sqlLMS030F010.itmMNGITEM_CD).ToString
        txt005LMS030F010.Text = row(sqlLMS030F010.itmMNGSTATUS_CD).ToString
        txt007LMS030F010.Text = row(sqlLMS030F010.itmMNGSTATUS_NM).ToString
        txt009LMS030F010.Text = row(sqlLMS030F010.itmMNGSTATUS_RNM).ToString
        num011LMS030F010.Text = row(sqlLMS030F010.itmDSPORDER).ToString
        lbl014LMS030F010.BackColor = getColor(row, sqlLMS030F010.itmCOLOR_CD_R, sqlLMS030F010.itmCOLOR_CD_G, sqlLMS030F010.itmCOLOR_CD_B)
        txt016LMS030F010.Text = row(sqlLMS030F010.itmFIXED_CD1).ToString
        txt018LMS030F010.Text = row(sqlLMS030F010.itmFIXED_CD2).ToString
        txt020LMS030F010.Text = row(sqlLMS030F010.itmFIXED_CD3).ToString
    End Sub

    ''' <summary>
    ''' 行の色（NULL は白）
    ''' </summary>
    Private Shared Function getColor(ByVal row As DataRow, ByVal r As String, ByVal g As String, ByVal b As String) As Color
        ' A missing R, G or B gives white. Otherwise the colour is fully opaque, so R=10, G=20,
        ' B=30 gives Color.FromArgb(255, 10, 20, 30). A component outside 0 to 255 makes FromArgb
        ' throw.
        If IsDBNull(row(r)) OrElse IsDBNull(row(g)) OrElse IsDBNull(row(b)) Then
            Return Color.White
        End If
        Return Color.FromArgb(CInt(row(r)), CInt(row(g)), CInt(row(b)))
    End Function

    ''' <summary>
    ''' 一覧の色設定（管理物名は管理物の色、管理状況名は管理状況の色）
    ''' </summary>
    Private Sub ColorSet()
        ' Only rows present in the filtered view exist in the grid, so hidden rows are not
        ' coloured. Each call must follow any rebinding or filter change.
        For Each gr As DataGridViewRow In dgv021LMS030F010.Rows
            Dim drv As DataRowView = TryCast(gr.DataBoundItem, DataRowView)
            If drv Is Nothing Then Continue For
            Dim itemColor As Color = getColor(drv.Row, sqlLMS030F010.itmBACKCOLOR_CD_R, sqlLMS030F010.itmBACKCOLOR_CD_G, sqlLMS030F010.itmBACKCOLOR_CD_B)
            Dim statusColor As Color = getColor(drv.Row, sqlLMS030F010.itmCOLOR_CD_R, sqlLMS030F010.itmCOLOR_CD_G, sqlLMS030F010.itmCOLOR_CD_B)
            ' Column c02021LMS030F010 gets the item colour from the BACKCOLOR fields, and
            ' c04021LMS030F010 gets the status colour from the COLOR_CD fields. The selection
            ' colours match the cell colours and use black text, so a selected row keeps its
            ' colours.
            gr.Cells(c02021LMS030F010.Index).Style.BackColor = itemColor
            gr.Cells(c02021LMS030F010.Index).Style.SelectionBackColor = itemColor
            gr.Cells(c02021LMS030F010.Index).Style.SelectionForeColor = Color.Black
            gr.Cells(c04021LMS030F010.Index).Style.BackColor = statusColor
            gr.Cells(c04021LMS030F010.Index).Style.SelectionBackColor = statusColor
            gr.Cells(c04021LMS030F010.Index).Style.SelectionForeColor = Color.Black
        Next
    End Sub

#End Region

#Region "データ取得処理"

    ''' <summary>
    ''' 管理物管理状況一覧
    ''' </summary>
    Private Function getAllMngStatus() As DataTable
        ' Each call returns a new table from a fresh connection. Binding it replaces the previous
        ' table, its filter and its cell styles.
        log(logLevel.logDBG, "getAllMngStatus", "管理物管理状況一覧 Start")

        Dim retDt As New Data.DataTable
        Using cliDB As New clsDB(ctlConfigData, False)
            cliDB.setSQLDa(sqlLMS030F010.sqlSel_All, False)
            cliDB.execQueryDa(retDt)
        End Using
        Return retDt

    End Function

#End Region

    ''' <summary>
    ''' 各入力項目クリア処理（管理物は残す）
    ''' </summary>
    Private Sub delInput()
        ' The item combo is not touched, so the grid filter and the user's choice of item survive.
        ' Blanking txt007 also blanks the swatch text.
        txt005LMS030F010.Text = Nothing
        txt007LMS030F010.Text = Nothing
        txt009LMS030F010.Text = Nothing
        num011LMS030F010.Text = Nothing
        lbl014LMS030F010.BackColor = Color.White
        txt016LMS030F010.Text = Nothing
        txt018LMS030F010.Text = Nothing
        txt020LMS030F010.Text = Nothing
    End Sub

    ''' <summary>
    ''' 各入力項目表示処理（管理物とコードに一致する一覧の行。無ければクリア）
    ''' </summary>
    Private Sub setInput()
        log(logLevel.logDBG, "setInput", "各入力項目表示 Start")

        ' Before the grid is bound there is nothing to match against.
        If dgv021LMS030F010.DataSource Is Nothing Then Exit Sub

        Dim Datas() As Data.DataRow = selectRows()
        ' A single match is copied into the fields only when the save button is not the active
        ' control. In every other case, including no match or several matches, the Else branch
        ' runs.
        If Datas.Length = 1 And Me.ActiveControl.Name <> btn006LMS000F010.Name Then
            setInputRow(Datas(0))
        Else
            ' delInput also clears the code, so the typed code is kept and put back. The user can
            ' then continue entering a new row under that code.
            Dim code As String = txt005LMS030F010.Text
            delInput()
            txt005LMS030F010.Text = code
        End If

    End Sub

    ''' <summary>
    ''' 管理物とコードに一致する一覧の行
    ''' </summary>
    Private Function selectRows() As DataRow()
        ' DataTable.Select searches every row of the table and ignores the DefaultView RowFilter.
        ' With the table's default CaseSensitive setting of false, "a" matches "A". The typed
        ' values pass through getDtItmValue before they are placed between the quotes.
        Dim dt As DataTable = CType(dgv021LMS030F010.DataSource, DataTable)
        Return dt.Select(sqlLMS030F010.itmMNGITEM_CD & "='" & cliCom.getDtItmValue(cmb002LMS030F010.Text) & "' AND " & _
                         sqlLMS030F010.itmMNGSTATUS_CD & "='" & cliCom.getDtItmValue(txt005LMS030F010.Text) & "'")
    End Function

    ''' <summary>
    ''' データの有無チェック処理
    ''' </summary>
    Private Function chkDataCount() As Boolean
        ' True only for exactly one match. Zero matches, several matches or an unbound grid all
        ' give False.
        If dgv021LMS030F010.DataSource Is Nothing Then
            Return False
        End If
        Return selectRows().Length = 1
    End Function

    ''' <summary>
    ''' 一覧の行制御（管理物の行だけ表示。管理物が空なら全行）
    ''' </summary>
    Private Sub setDgvRowVisible(ByVal pValueMngItem As String)
        ' The grid shows the table's DefaultView, so setting its RowFilter hides the other items'
        ' rows without a new query. ColorSet runs afterwards because the visible rows are rebuilt.
        Dim dt As DataTable = TryCast(dgv021LMS030F010.DataSource, DataTable)
        If dt Is Nothing Then Exit Sub

        If String.IsNullOrEmpty(pValueMngItem) Then
            dt.DefaultView.RowFilter = String.Empty
        Else
            dt.DefaultView.RowFilter = sqlLMS030F010.itmMNGITEM_CD & "='" & cliCom.getDtItmValue(pValueMngItem) & "'"
        End If
        ColorSet()
    End Sub

    ''' <summary>
    ''' グリッドの選択レコード取得（一致する行が無い場合は0）
    ''' </summary>
    Private Function getGridCount() As Integer
        ' Scans the rows in the grid and compares item and code ignoring case, kana type and
        ' width. The last match wins. No match returns 0, which cannot be told apart from a match
        ' at row 0.
        Dim nowRowNo As Integer = 0

        For i As Integer = 0 To dgv021LMS030F010.RowCount - 1
            Dim drv As DataRowView = TryCast(dgv021LMS030F010.Rows(i).DataBoundItem, DataRowView)
            If drv Is Nothing Then Continue For
            If System.Globalization.CultureInfo.CurrentCulture.CompareInfo.Compare(cmb002LMS030F010.Text, drv.Row(sqlLMS030F010.itmMNGITEM_CD).ToString, Globalization.CompareOptions.IgnoreCase Or Globalization.CompareOptions.IgnoreKanaType Or Globalization.CompareOptions.IgnoreWidth) = 0 _
               AndAlso System.Globalization.CultureInfo.CurrentCulture.CompareInfo.Compare(txt005LMS030F010.Text, drv.Row(sqlLMS030F010.itmMNGSTATUS_CD).ToString, Globalization.CompareOptions.IgnoreCase Or Globalization.CompareOptions.IgnoreKanaType Or Globalization.CompareOptions.IgnoreWidth) = 0 Then
                nowRowNo = i
            End If
        Next

        Return nowRowNo
    End Function

    ''' <summary>
    ''' グリッドのレコード選択処理
    ''' </summary>
    ''' <param name="selectNo"></param>
    ''' <param name="Prc">0:検索　1:削除</param>
    Private Sub selGridRecord(ByVal selectNo As Integer, ByVal Prc As Integer)
        ' Mode 0 ignores the selectNo argument and recomputes it from the inputs. Mode 1 uses the
        ' position passed in by DelProc. Setting Selected marks a row but does not move
        ' CurrentCell.
        Select Case Prc
            Case 0
                selectNo = getGridCount()
                ' A result of 0 means either no match or a match at row 0. Either way the else
                ' branch selects row 0 when it exists and is visible.
                If selectNo <> 0 Then
                    dgv021LMS030F010.Rows(selectNo).Selected = True
                    dgv021LMS030F010.FirstDisplayedScrollingRowIndex = selectNo
                ElseIf dgv021LMS030F010.Rows.Count > 0 AndAlso dgv021LMS030F010.Rows(0).Visible = True Then
                    dgv021LMS030F010.Rows(0).Selected = True
                    dgv021LMS030F010.FirstDisplayedScrollingRowIndex = 0
                End If

            ' In mode 1, the case for RowCount means the deleted row was last, so the new last row
            ' is selected. A position beyond RowCount selects nothing.
            Case 1
                Select Case selectNo
                    Case 0
                    Case dgv021LMS030F010.RowCount
                        dgv021LMS030F010.Rows(dgv021LMS030F010.RowCount - 1).Selected = True
                    Case Is < dgv021LMS030F010.RowCount
                        dgv021LMS030F010.Rows(selectNo).Selected = True
                    Case Else
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' F7キー押下時処理
    ''' </summary>
    Public Overrides Function F7KeyProc() As Boolean
        log(logLevel.logNML, "F7KeyProc", "Ｆ７キー押下 Start")
        ' The base handling runs first, then the same save as the save button. True is returned
        ' even when validation fails.
        MyBase.F7KeyProc()
        UpdProc()
        Return True
    End Function

    ''' <summary>
    ''' F5キー押下時処理
    ''' </summary>
    Public Overrides Function F5KeyProc() As Boolean
        log(logLevel.logNML, "F5KeyProc", "Ｆ５キー押下 Start")
        ' The base handling runs first, then the same delete flow as the delete button. True is
        ' returned whether or not anything was deleted.
        MyBase.F5KeyProc()
        DelProc()
        Return True
    End Function

    ''' <summary>
    ''' ENTERキー押下時処理（一覧の選択行を入力欄に表示）
    ''' </summary>
    Public Overrides Function EnterProc() As Boolean
        log(logLevel.logNML, "EnterProc", "ＥＮＴＥＲキーによるグリッド入力部反映 Start")

        ' Enter is handled here only when the grid has focus and a data row is current. Otherwise
        ' it falls through to the base handling. Unlike double-click, this path does not refresh
        ' the item and code snapshots.
        If Me.ActiveControl IsNot Nothing AndAlso Me.ActiveControl.Name = dgv021LMS030F010.Name _
           AndAlso dgv021LMS030F010.CurrentCell IsNot Nothing AndAlso dgv021LMS030F010.CurrentCell.RowIndex >= 0 Then
            SelLTM_MNGITEMMNGSTATUS()
            Return True
        End If
        Return MyBase.EnterProc()
    End Function

End Class

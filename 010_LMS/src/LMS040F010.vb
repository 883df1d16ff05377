' Maintains the rows of LTM_MNGITEMKEEPLCT, keyed by MNGITEM_CD plus KEEPLCT_CD, through a form
' that lists every row in a grid and edits one row in a set of input boxes. On load the grid is
' filled from a joined query, and the item-code and fixed-code combos are bound. Choosing an item
' code filters the grid through its DataTable's DefaultView and clears the detail boxes. Typing a
' location code copies the matching grid row into those boxes. Save (the button or F7) runs
' ChkData, then an insert-or-update, then reloads and re-filters the whole table; delete (the
' button or F5) confirms, deletes by the same key and reloads the same way. MngItem_tmp and
' MngItemKeepLct_tmp hold the values seen on focus or after a grid pick, so the Validated handlers
' react only to real edits.
Imports XCM
Imports XSP
Imports XCM.clsSysMst
Imports XCM.clsConst
Imports XCM.clsMisc
Imports XSP.clsLTM_MNGITEM

''' <summary>
''' 管理物保管場所画面
''' </summary>
''' <remarks></remarks>
Public Class LMS040F010

    ''' <summary>呼出元Form</summary>
    Private pFrm As frmBase = Nothing
    ''' <summary>
    ''' Supplies the item-code list bound to cmb002 in Load; it is released in FormClosing.
    ''' </summary>
    Private cliLTM_MNGITEM As New clsLTM_MNGITEM
    Private cliGridStyle As clsGridStyle = Nothing
    ''' <summary>
    ''' Item code as it stood when cmb002 last got focus, when a grid row was loaded, or after a
    ''' change was handled; cmb002_Validated compares against it so that re-entering the combo
    ''' without an edit does not clear the inputs.
    ''' </summary>
    Private MngItem_tmp As String
    ''' <summary>
    ''' Location code snapshot used the same way by txt005_Validated; it is updated only after a
    ''' change has been applied.
    ''' </summary>
    Private MngItemKeepLct_tmp As String

    ''' <summary>
    ''' 呼出元Formの参照をセット
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>呼出元Formから呼出をされます。</remarks>
    Private Sub LMS040F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Skips all binding and querying when the form has already been disposed.
        If IsDisposed = True Then Exit Sub

        log(logLevel.logNML, "LMS040F010_Load", "管理物保管場所マスタ画面＿初期設定 Start")

        ' Any failure while binding, including an owner that is not a frmBase (which makes the
        ' CType below throw), goes to ErrorProc and then CancelProc.
        Try
            '親フォームの保持
            pFrm = CType(Me.Owner, frmBase)
            '行間隔設定(パフォーマンス向上)
            cliGridStyle = New clsGridStyle
            cliGridStyle.setGridHeight(dgv016LMS040F010)

            ' The item combo shows and stores MNGITEM_CD; the grid filter and every key lookup use
            ' its Text, so the display member must stay the code.
            cmb002LMS040F010.DisplayMember = "MNGITEM_CD"
            cmb002LMS040F010.DisplayMemberEx = "MNGITEM_NM"
            cmb002LMS040F010.ValueMember = "MNGITEM_CD"
            cmb002LMS040F010.DataSource = cliLTM_MNGITEM.getMngItemList
            cmb002LMS040F010.setDropDownWidth()

            ' Columns come only from the designer; SelLTM_MNGITEMKEEPLCT finds them by
            ' DataPropertyName, but getGridCount reads cells 0 and 2 by position, so reordering
            ' columns changes what it compares.
            dgv016LMS040F010.AutoGenerateColumns = False
            ' setDgvRowVisible, setInput and chkDataCount all cast DataSource back to DataTable,
            ' so the grid must stay bound to a DataTable.
            dgv016LMS040F010.DataSource = getAllMngItemKeepLct()

            ' Both fixed-code combos display and store FIXED_CD; ChkData compares their Text with
            ' literal values, so they must remain code-valued.
            cmb014LMS040F010.DisplayMember = "FIXED_CD"
            cmb014LMS040F010.ValueMember = "FIXED_CD"
            cmb014LMS040F010.DataSource = getMngItemKeepLctFix1()
            cmb014LMS040F010.setDropDownWidth()

            cmb020LMS040F010.DisplayMember = "FIXED_CD"
            cmb020LMS040F010.ValueMember = "FIXED_CD"
            cmb020LMS040F010.DataSource = getMngItemKeepLctFix2()
            cmb020LMS040F010.setDropDownWidth()

            ''印刷制御_レポートテーブル
            pRepId = clsReportMastFunc.Enum_ReportId.REP080LCT

        Catch ex As Exception
            ' CancelProc follows only here, after a failed load; the other handlers only report
            ' their errors.
            Call ErrorProc(ex, True)
            Call CancelProc()

        End Try

    End Sub

    ''' <summary>
    ''' 閉じる時処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LMS040F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Shared references are cleared in Finally so they are released even when backForm fails;
        ' unbinding the grid last drops its reference to the DataTable.
        log(logLevel.logNML, "LMS040F010_FormClosing", "管理物保管場所マスタ画面＿閉じる Start")

        Try

            'メモリ解放処理を設定
            setCloseFlg()

            'Parent Formのフォーカスを処理
            pFrm.backForm(False)

        Catch ex As Exception
            Call ErrorProc(ex, True)

        Finally

            '親フォームのクリア
            pFrm = Nothing
            cliGridStyle = Nothing
            cliLTM_MNGITEM = Nothing
            MngItem_tmp = Nothing
            MngItemKeepLct_tmp = Nothing
            dgv016LMS040F010.DataSource = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' 保存ボタンクリック時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn006LMS000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn006LMS000F010.Click
        ' The button and F7KeyProc both go through UpdProc; this handler reports failures itself,
        ' while F7KeyProc rethrows them.
        log(logLevel.logNML, "btn006LMS000F010_Click", "保存ボタンクリック Start")

        Try
            '保存処理実行
            UpdProc()

        Catch ex As Exception
            Call ErrorProc(ex, True)

        End Try

    End Sub

    ''' <summary>
    ''' 削除ボタンクリック時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn007LMS000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn007LMS000F010.Click
        ' Delete works the same way: this handler and F5KeyProc share DelProc, and only this one
        ' catches errors.
        log(logLevel.logNML, "btn007LMS000F010_Click", "削除ボタンクリック Start")

        Try

            '削除処理実行
            DelProc()

        Catch ex As Exception
            Call ErrorProc(ex, True)

        End Try

    End Sub

    ''' <summary>
    ''' Gridクリック時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv015LMS040F010_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv016LMS040F010.CellDoubleClick
        log(logLevel.logNML, "dgv015LMS040F010_CellContentClick", "管理物保管場所一覧データグリッドダブルクリック Start")

        ' A header cell gives an index of -1, so a double-click on a column header loads nothing.
        Try

            'ヘッダークリック時はスルーする
            If Not (e.RowIndex > -1 AndAlso e.ColumnIndex > -1) Then
                Exit Sub
            End If

            '管理物保管場所情報表示
            SelLTM_MNGITEMKEEPLCT()

            ' The snapshots are taken after the row is loaded so the next Validated on cmb002 or
            ' txt005 sees no change; otherwise leaving cmb002 would run delInput and wipe the row
            ' just shown.
            MngItem_tmp = cmb002LMS040F010.Text
            MngItemKeepLct_tmp = txt005LMS040F010.Text

        Catch ex As Exception
            Call ErrorProc(ex, True)

        End Try

    End Sub

    ''' <summary>
    ''' 管理物ＧＯＴフォーカス時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmb002LMS040F010_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb002LMS040F010.GotFocus
        log(logLevel.logNML, "cmb002LMS040F010_GotFocus", "管理物コードフォーカス Start")

        Try

            MngItem_tmp = cmb002LMS040F010.Text

        Catch ex As Exception
            Call ErrorProc(ex, True)

        End Try

    End Sub

    ''' <summary>
    ''' 管理物コードコンボ選択時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmb002LMS040F010_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb002LMS040F010.Validated
        log(logLevel.logNML, "cmb002LMS040F010_Validated", "管理物コンボ選択 Start")

        Try

            ' This is a plain string comparison, so a change in letter case alone counts as a
            ' change here, unlike the location-code check in txt005_Validated.
            If MngItem_tmp <> cmb002LMS040F010.Text Then
                ' delInput leaves cmb002 itself alone and clears only the detail boxes, so the new
                ' item code is kept while values from the previous item are dropped.
                delInput()
                'グリッドSHOW
                setDgvRowVisible(cmb002LMS040F010.Text)

                '一覧反映
                selGridRecord(0, 0)

                ' The snapshot is updated only after the change is handled, so if a step above
                ' throws, the old value stays and the next Validated tries again.
                MngItem_tmp = cmb002LMS040F010.Text
            End If

        Catch ex As Exception
            Call ErrorProc(ex, True)

        End Try

    End Sub

    ''' <summary>
    ''' 管理物保管場所コードフォーカス時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt005LMS040F010_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt005LMS040F010.GotFocus
        log(logLevel.logNML, "txt005LMS040F010_GotFocus", "管理物保管場所コードフォーカス Start")

        Try

            MngItemKeepLct_tmp = txt005LMS040F010.Text

        Catch ex As Exception
            Call ErrorProc(ex, True)

        End Try

    End Sub

    ''' <summary>
    ''' 管理物保管場所コード入力時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt005LMS040F010_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt005LMS040F010.Validated
        log(logLevel.logNML, "txt005LMS040F010_Validated", "管理物保管場所入力 Start")

        Try

            ' Case, kana type and width are ignored, so retyping ab as AB or in full-width form is
            ' not a change and loads nothing; an emptied box also stops here, leaving the detail
            ' boxes and the snapshot unchanged.
            If System.Globalization.CultureInfo.CurrentCulture.CompareInfo.Compare(MngItemKeepLct_tmp, txt005LMS040F010.Text, Globalization.CompareOptions.IgnoreCase Or Globalization.CompareOptions.IgnoreKanaType Or Globalization.CompareOptions.IgnoreWidth) = 0 _
                OrElse txt005LMS040F010.Text = Nothing Then
                Exit Sub
            End If

            ' Fills the detail boxes from the grid's table when the item and location pair exists,
            ' or blanks them, before the grid is filtered and positioned on the matching row.
            setInput()

            'グリッドSHOW
            setDgvRowVisible(cmb002LMS040F010.Text)

            '一覧反映
            selGridRecord(0, 0)

            MngItemKeepLct_tmp = txt005LMS040F010.Text

        Catch ex As Exception
            Call ErrorProc(ex, True)

        End Try

    End Sub

    ''' <summary>
    ''' 一覧ソート後発生処理
    ''' </summary>
    ''' <param name="sender"> This parameter is inherited.</param>
    ''' <param name="e"> This parameter is inherited.</param>
    ''' <remarks></remarks>
    Private Sub dgv016LMS040F010_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv016LMS040F010.Sorted
        log(logLevel.logNML, "dgv022LMS030F010_Sorted", "データグリッドヘッダークリック時(ソート時) Start")

        Try
            ' Re-applying the filter after a sort clears the current cell and selects the first
            ' row in the new order.
            setDgvRowVisible(cmb002LMS040F010.Text)
        Catch ex As Exception
            Call ErrorProc(ex, True)

        End Try

    End Sub

#Region "更新処理"

    ''' <summary>
    ''' 保存（登録・更新）処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdProc()
        ' The steps run in this order: validate, write, reload the whole table, re-filter by item
        ' code, select the saved row, clear the details. The re-filter must follow the reload
        ' because the new DataTable has no RowFilter.
        log(logLevel.logDBG, "UpdProc", "管理物保管場所追加・更新処理 Start")

        Try
            ' A Boolean equals Nothing only when it is False, so any failed check ends the save
            ' with no write.
            If ChkData() = Nothing Then
                Return
            End If

            Call UpdLTM_MNGITEMKEEPLCT()

            dgv016LMS040F010.DataSource = getAllMngItemKeepLct()

            setDgvRowVisible(cmb002LMS040F010.Text)

            '一覧反映
            selGridRecord(0, 0)

            '全項目をクリアする
            delInput()

            ' Focus returns to the location code for the next entry, and cmb002 keeps its value.
            txt005LMS040F010.Select()

        Catch ex As Exception
            ' Errors are passed up; the button handler reports them, and F7KeyProc passes them
            ' further up.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 項目チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ChkData() As Boolean
        ' Collects every problem through addErrList instead of stopping at the first one, then
        ' shows them through nextErrForm; it returns True only when none were recorded.
        log(logLevel.logDBG, "ChkData", "入力チェック Start")

        Dim cliMngItemKeepLct As New clsLTM_MNGITEMKEEPLCT
        Dim dt As DataTable = Nothing

        Try

            '全てのコントロール(子コントロール含む)に対する入力チェック
            If Me.ValidateChildren = False Then
                ' Runs validation on every child control first; a False result ends the check
                ' before any error is queued.
                Return False
            End If

            '必須項目チェック
            If String.IsNullOrEmpty(cmb002LMS040F010.Text) Then
                addErrList("E0001", cmb002LMS040F010.Name, lbl001LMS040F010.Text)

            End If
            If String.IsNullOrEmpty(txt005LMS040F010.Text) Then
                addErrList("E0001", txt005LMS040F010.Name, lbl004LMS040F010.Text)

            Else
                ' The character check runs only on a non-empty code, so an empty code produces
                ' just the required-field error.
                If chkSjis(txt005LMS040F010.Text) = False Then
                    addErrList("E0021", txt005LMS040F010.Name, lbl004LMS040F010.Text, New String() {"特殊文字", Nothing})

                End If

            End If

            If String.IsNullOrEmpty(txt007LMS040F010.Text) Then
                addErrList("E0001", txt007LMS040F010.Name, lbl006LMS040F010.Text)

            End If
            If String.IsNullOrEmpty(txt009LMS040F010.Text) Then
                addErrList("E0001", txt009LMS040F010.Name, lbl008LMS040F010.Text)

            End If

            ''固定コード１重複チェック
            dt = cliMngItemKeepLct.getLTM_MNGITEMKEEPLCT_FIXED_CD1(cmb002LMS040F010.Text, txt005LMS040F010.Text)
            ' When the fixed code 1 lookup for this item and location returns any rows, a fixed
            ' code 1 of "1" is rejected; other values pass even when rows exist.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                If cmb014LMS040F010.Text = "1" Then
                    addErrList("E0034", cmb014LMS040F010.Name, lbl013LMS040F010.Text, New String() {"この固定コードは複数", Nothing})
                End If
            End If

            ''固定コード２重複チェック
            dt = cliMngItemKeepLct.getLTM_MNGITEMKEEPLCT_FIXED_CD2(cmb002LMS040F010.Text, txt005LMS040F010.Text, cmb020LMS040F010.Text)
            ' This lookup also takes the chosen fixed code 2. When it returns rows, "1" and "2"
            ' are rejected: a value of "2" with one returned row adds an error, while "3" with
            ' rows adds none.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                If cmb020LMS040F010.Text = "1" OrElse cmb020LMS040F010.Text = "2" Then
                    addErrList("E0034", cmb020LMS040F010.Name, lbl019LMS040F010.Text, New String() {"この固定コードは複数", Nothing})
                End If
            End If

            '入力チェックエラーが存在する場合は、エラー画面遷移
            If getErrCount() > 0 Then
                ' When errors were queued, the function reaches its end without a Return and so
                ' gives False, the Boolean default.
                nextErrForm()
            Else
                Return True
            End If

        Catch ex As Exception
            Throw

        Finally
            cliMngItemKeepLct = Nothing
            dt = Nothing

        End Try

    End Function

#End Region

    ''' <summary>
    ''' 管理物保管場所マスタ追加・更新
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdLTM_MNGITEMKEEPLCT()
        ' Reads the key row first, then runs INSERT when no row came back and UPDATE when exactly
        ' one did; any other count returns without writing.
        log(logLevel.logDBG, "UpdLTM_MNGITEMKEEPLCT", "管理物保管場所マスタ更新 Start")

        Dim ret As Integer
        Dim datas As New ArrayList

        Try

            Using cliDB As New clsDB(ctlConfigData)
                Try
                    ' SELECT　実行
                    cliDB.setSQL("SELECT MNGITEM_CD,KEEPLCT_CD,KEEPLCT_NM,KEEPLCT_RNM,DSPORDER,FIXED_CD1,FIXED_CD2 FROM LTM_MNGITEMKEEPLCT WITH(UPDLOCK,ROWLOCK,NOWAIT) " & _
                    " WHERE MNGITEM_CD=@MNGITEM_CD AND KEEPLCT_CD=@KEEPLCT_CD")

                    ' The SELECT hints UPDLOCK with ROWLOCK lock only the key row against other
                    ' writers, and NOWAIT makes the SELECT fail at once instead of waiting when
                    ' another session holds that lock; the failure reaches the catch below.
                    cliDB.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                    cliDB.setParam("@KEEPLCT_CD", clsDB.Enum_dbType.STRING)

                    cliDB.setVal("@MNGITEM_CD", Me.cmb002LMS040F010.Text)
                    cliDB.setVal("@KEEPLCT_CD", Me.txt005LMS040F010.Text)

                    ' The returned value is the number of rows read into datas for the key; for
                    ' example, 0 for a new location code leads to INSERT.
                    Select Case cliDB.execQuery(GetType(datLMS040F010_Rec), datas, True)
                        Case 0
                            '登録SQL設定
                            cliDB.setSQL("INSERT INTO LTM_MNGITEMKEEPLCT ( " & _
                                         " MNGITEM_CD, KEEPLCT_CD, KEEPLCT_NM, KEEPLCT_RNM, DSPORDER, FIXED_CD1, FIXED_CD2, LASTUPDUSER_CD, LASTUPD_DT" & _
                                         ") VALUES ( " & _
                                         "@MNGITEM_CD,@KEEPLCT_CD,@KEEPLCT_NM,@KEEPLCT_RNM,@DSPORDER,@FIXED_CD1,@FIXED_CD2,@LASTUPDUSER_CD,@LASTUPD_DT" & _
                                         ")")
                        Case 1
                            cliDB.setSQL("UPDATE LTM_MNGITEMKEEPLCT SET " & _
                                  "KEEPLCT_NM =@KEEPLCT_NM,KEEPLCT_RNM=@KEEPLCT_RNM,DSPORDER=@DSPORDER,FIXED_CD1=@FIXED_CD1,FIXED_CD2=@FIXED_CD2,LASTUPDUSER_CD=@LASTUPDUSER_CD,LASTUPD_DT=@LASTUPD_DT " & _
                                  " WHERE MNGITEM_CD=@MNGITEM_CD AND KEEPLCT_CD=@KEEPLCT_CD")
                        Case Else
                            Exit Sub
                    End Select


                    ' One parameter set serves both statements: INSERT uses all nine names, and
                    ' UPDATE uses the two keys in its WHERE clause and the other seven in its SET
                    ' clause.
                    cliDB.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                    cliDB.setParam("@KEEPLCT_CD", clsDB.Enum_dbType.STRING)
                    cliDB.setParam("@KEEPLCT_NM", clsDB.Enum_dbType.STRING)
                    cliDB.setParam("@KEEPLCT_RNM", clsDB.Enum_dbType.STRING)
                    cliDB.setParam("@DSPORDER", clsDB.Enum_dbType.NUMBER)
                    cliDB.setParam("@FIXED_CD1", clsDB.Enum_dbType.STRING)
                    cliDB.setParam("@FIXED_CD2", clsDB.Enum_dbType.STRING)
                    cliDB.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                    cliDB.setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)

                    ''Insert、Update共通項目
                    cliDB.setVal("@MNGITEM_CD", Me.cmb002LMS040F010.Text)
                    cliDB.setVal("@KEEPLCT_CD", Me.txt005LMS040F010.Text)
                    cliDB.setVal("@KEEPLCT_NM", Me.txt007LMS040F010.Text)
                    cliDB.setVal("@KEEPLCT_RNM", Me.txt009LMS040F010.Text)
                    ' CInt rounds the box's value to the nearest integer, with halves going to
                    ' even (2.5 becomes 2); the third argument is True when the box is empty.
                    cliDB.setVal("@DSPORDER", CInt(Me.num011LMS040F010.DblValue), String.IsNullOrEmpty(Me.num011LMS040F010.Text))
                    cliDB.setVal("@FIXED_CD1", Me.cmb014LMS040F010.Text)
                    cliDB.setVal("@FIXED_CD2", Me.cmb020LMS040F010.Text)
                    cliDB.setVal("@LASTUPDUSER_CD", getLoginId)
                    ' Both insert and update are stamped with the client machine's clock and the
                    ' current login id.
                    cliDB.setVal("@LASTUPD_DT", DateTime.Now)

                    ret = cliDB.execNonQuery()

                    ' A count other than 1 simply returns; no message is shown, and UpdProc goes
                    ' on to reload the grid.
                    If ret <> 1 Then
                        Exit Sub
                    End If

                Catch ex As Exception
                    ' tranRollBack is issued only while statTran reports an open transaction.
                    If cliDB.statTran = True Then
                        cliDB.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                    End If
                    Throw

                End Try

            End Using

        Catch ex As Exception
            Throw

        Finally
            datas = Nothing

        End Try

    End Sub

#Region "削除処理"

    ''' <summary>
    ''' Deletes only when the typed item and location pair matches exactly one row in the grid's
    ''' table and the user confirms.
    ''' </summary>
    Private Function DelProc() As Boolean
        log(logLevel.logDBG, "DelProc", "管理物保管場所削除処理 Start")

        Try
            If chkDataCount() = True Then

                ' The second button is made the default; only a Yes result goes on to delete.
                If confMsg("Q0005", MessageBoxDefaultButton.Button2, New String() {"削除", Nothing}) = MsgBoxResult.Yes Then

                    ' Position of the row being deleted among the rows now in the grid; for
                    ' example, 3 when it is the fourth row shown.
                    Dim gridNowCount As Integer = getGridCount()

                    DelLTM_MNGITEMKEEPLCT()

                    dgv016LMS040F010.DataSource = getAllMngItemKeepLct()

                    ' Prc 1 treats the old position as the next row: after row 3 of 5 is deleted,
                    ' row 3 is the former row 4; if the last row was removed, the position equals
                    ' RowCount and the new last row is chosen.
                    selGridRecord(gridNowCount, 1)

                    ' The filter is re-applied after the reload because the new table has none;
                    ' this also clears the current cell and selects row 0.
                    setDgvRowVisible(cmb002LMS040F010.Text)

                    '全項目をクリアする
                    delInput()
                End If
            Else
                ' When no row matches, one message is shown if both keys are filled and a
                ' different one if either key is empty.
                If cmb002LMS040F010.Text <> Nothing AndAlso txt005LMS040F010.Text <> Nothing Then
                    showMsg("I0001")
                Else
                    showMsg("E0005")
                End If

            End If

            txt005LMS040F010.Select()

        Catch ex As Exception
            Throw

        End Try

    End Function

    ''' <summary>
    ''' 管理物保管場所マスタ削除
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DelLTM_MNGITEMKEEPLCT()
        ' Runs the DELETE inside an explicit transaction; the commit comes before the affected-row
        ' check, so a count of 0 still commits and the method simply returns.
        log(logLevel.logDBG, "DelLTM_MNGITEMKEEPLCT", "管理物保管場所マスタ削除 Start")

        Dim ret As Integer

        Try
            Using cliDB As New clsDB(ctlConfigData)

                Try
                    'トランザクション開始
                    cliDB.ctlTran(clsDB.Enum_TranCtl.tranStart)

                    ' DELETE　実行
                    cliDB.setSQL("DELETE FROM LTM_MNGITEMKEEPLCT WHERE MNGITEM_CD=@MNGITEM_CD AND KEEPLCT_CD=@KEEPLCT_CD")

                    cliDB.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                    cliDB.setParam("@KEEPLCT_CD", clsDB.Enum_dbType.STRING)

                    cliDB.setVal("@MNGITEM_CD", cmb002LMS040F010.Text)
                    cliDB.setVal("@KEEPLCT_CD", txt005LMS040F010.Text)

                    ret = cliDB.execNonQuery(False)

                    'コミット
                    cliDB.ctlTran(clsDB.Enum_TranCtl.tranCom)

                    If ret <> 1 Then
                        Exit Sub
                    End If

                Catch ex As Exception
                    ' Rolls back only when statTran reports an open transaction, so a failure
                    ' before tranStart or after the commit does not try a rollback.
                    If cliDB.statTran = True Then
                        cliDB.ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                    End If
                    Throw

                End Try

            End Using

        Catch ex As Exception
            Throw

        End Try

    End Sub

#End Region

#Region "共通"

    ''' <summary>
    ''' 管理物保管場所情報取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelLTM_MNGITEMKEEPLCT()
        ' Copies the current grid row into the inputs by matching each column's DataPropertyName
        ' to a field; joined columns such as MNGITEM_NM fall to Case Else and are not copied.
        log(logLevel.logDBG, "SelLTM_MNGITEMKEEPLCT", "管理物保管場所マスタ表示 Start")

        Try
            ' A null current cell or a negative index means no row is selected, and the inputs are
            ' left untouched.
            If dgv016LMS040F010.CurrentCell Is Nothing OrElse dgv016LMS040F010.CurrentCell.ColumnIndex < 0 _
            OrElse dgv016LMS040F010.CurrentCell.RowIndex < 0 _
            Then Exit Sub

            For Each column As DataGridViewColumn In dgv016LMS040F010.Columns

                Select Case column.DataPropertyName

                    Case "MNGITEM_CD"
                        ' Setting Text from code does not raise Validated, which is why the
                        ' double-click handler refreshes the snapshots afterwards.
                        cmb002LMS040F010.Text = chkNULL(dgv016LMS040F010.Rows(dgv016LMS040F010.CurrentRow.Index).Cells(column.Index).Value)
                    Case "KEEPLCT_CD"
                        txt005LMS040F010.Text = chkNULL(dgv016LMS040F010.Rows(dgv016LMS040F010.CurrentRow.Index).Cells(column.Index).Value)

                    Case "KEEPLCT_NM"
                        txt007LMS040F010.Text = chkNULL(dgv016LMS040F010.Rows(dgv016LMS040F010.CurrentRow.Index).Cells(column.Index).Value)
                    Case "KEEPLCT_RNM"
                        txt009LMS040F010.Text = chkNULL(dgv016LMS040F010.Rows(dgv016LMS040F010.CurrentRow.Index).Cells(column.Index).Value)

                    Case "DSPORDER"
                        ' DSPORDER arrives as a number or as DBNull; chkNULL turns DBNull into an
                        ' empty box.
                        num011LMS040F010.Text = chkNULL(dgv016LMS040F010.Rows(dgv016LMS040F010.CurrentRow.Index).Cells(column.Index).Value)

                    Case "FIXED_CD1"
                        cmb014LMS040F010.Text = chkNULL(dgv016LMS040F010.Rows(dgv016LMS040F010.CurrentRow.Index).Cells(column.Index).Value)
                    Case "FIXED_CD2"
                        cmb020LMS040F010.Text = chkNULL(dgv016LMS040F010.Rows(dgv016LMS040F010.CurrentRow.Index).Cells(column.Index).Value)

                    Case Else

                End Select

            Next

        Catch ex As Exception
            Throw

        End Try

    End Sub


    ''' <summary>
    ''' NULL対応処理
    ''' </summary>
    ''' <param name="pValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function chkNULL(ByVal pValue As Object) As String
        ' DBNull.Value becomes an empty string and any other value becomes its ToString; for
        ' example, a DSPORDER of 10 becomes "10".
        log(logLevel.logDBG, "chkNULL", "DBNULL対応 START")

        Try

            If Convert.DBNull.Equals(pValue) Then
                Return ""
            Else
                Return pValue.ToString
            End If

        Catch ex As Exception
            Throw

        End Try


    End Function

#End Region

#Region "データ取得処理"

    ''' <summary>
    ''' 管理物保管場所一覧表示
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getAllMngItemKeepLct() As DataTable
        ' Builds a new DataTable on each call, so binding the result replaces the grid's rows and
        ' drops any RowFilter set on the previous table.
        log(logLevel.logDBG, "getAllMngItemKeepLct", "管理物保管場所一覧 Start")

        Dim retDt As New Data.DataTable

        Try
            Using cliDB As New clsDB(ctlConfigData)

                ' The LEFT JOIN keeps location rows whose item code has no entry in LTM_MNGITEM,
                ' and their MNGITEM_NM and MNGITEM_RNM are DBNull; rows are sorted by item code,
                ' then location code.
                cliDB.setSQLDa("SELECT S.MNGITEM_CD,M.MNGITEM_NM,M.MNGITEM_RNM,S.KEEPLCT_CD,S.KEEPLCT_NM,S.KEEPLCT_RNM,S.DSPORDER,S.FIXED_CD1,S.FIXED_CD2 FROM " & _
                               "( LTM_MNGITEMKEEPLCT AS S LEFT JOIN LTM_MNGITEM AS M ON S.MNGITEM_CD=M.MNGITEM_CD ) " & _
                               "ORDER BY S.MNGITEM_CD,S.KEEPLCT_CD ASC")

                cliDB.execQueryDa(retDt)

            End Using
        Catch ex As Exception
            Throw

        End Try
        Return retDt

    End Function

#End Region

    ''' <summary>
    ''' 各入力項目クリア処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub delInput()
        ' Clears every detail box but leaves cmb002, so the item selection and the grid filter
        ' stay as they are.
        log(logLevel.logDBG, "delInput", "各入力項目クリア処理 Start")

        Try
            txt005LMS040F010.Text = Nothing
            txt007LMS040F010.Text = Nothing
            txt009LMS040F010.Text = Nothing
            num011LMS040F010.Text = Nothing

            cmb014LMS040F010.Text = Nothing
            cmb020LMS040F010.Text = Nothing

        Catch ex As Exception
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' 全項目クリア処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub delInputAll()
        ' Same as delInput, with the item-code combo cleared as well.
        log(logLevel.logDBG, "delInputAll", "全入力項目クリア処理 Start")

        Try
            cmb002LMS040F010.Text = Nothing
            txt005LMS040F010.Text = Nothing
            txt007LMS040F010.Text = Nothing
            txt009LMS040F010.Text = Nothing
            num011LMS040F010.Text = Nothing

            cmb014LMS040F010.Text = Nothing
            cmb020LMS040F010.Text = Nothing

        Catch ex As Exception
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' 各入力項目表示処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setInput()
        ' Looks up the item and location pair in the grid's table, not in the database, so it sees
        ' only data loaded at the last reload.
        log(logLevel.logDBG, "setInput", "各入力項目表示 Start")

        Try
            If dgv016LMS040F010.DataSource IsNot Nothing Then

                Dim Datas() As Data.DataRow
                Dim dt As Data.DataTable

                dt = CType(dgv016LMS040F010.DataSource, Data.DataTable)
                ' DataTable.Select searches the whole table regardless of the DefaultView filter;
                ' both values pass through cliCom.getDtItmValue before being placed inside the
                ' quoted filter text.
                Datas = dt.Select("MNGITEM_CD='" & cliCom.getDtItmValue(cmb002LMS040F010.Text) & "' AND KEEPLCT_CD='" & cliCom.getDtItmValue(txt005LMS040F010.Text) & "'")

                dt = Nothing

                ' Values are copied only for exactly one match while focus is not on the save
                ' button; otherwise the five boxes are blanked, so a new location code that has no
                ' row yet starts with empty details.
                If Datas.Length = 1 And Me.ActiveControl.Name <> btn006LMS000F010.Name Then
                    txt007LMS040F010.Text = Datas(0).Item("KEEPLCT_NM").ToString
                    txt009LMS040F010.Text = Datas(0).Item("KEEPLCT_RNM").ToString
                    num011LMS040F010.Text = Datas(0).Item("DSPORDER").ToString

                    cmb014LMS040F010.Text = Datas(0).Item("FIXED_CD1").ToString
                    cmb020LMS040F010.Text = Datas(0).Item("FIXED_CD2").ToString

                Else
                    txt007LMS040F010.Text = ""
                    txt009LMS040F010.Text = ""
                    num011LMS040F010.Text = ""

                    cmb014LMS040F010.Text = ""
                    cmb020LMS040F010.Text = ""

                End If
            End If
        Catch ex As Exception
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' データの有無チェック処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function chkDataCount() As Boolean
        ' Returns True only when exactly one table row has the typed item and location; with no
        ' DataSource the function ends without a Return and gives False.
        log(logLevel.logDBG, "chkDataCount", "データの有無チェック Start")

        Try
            If dgv016LMS040F010.DataSource IsNot Nothing Then

                Dim dt As DataTable = CType(dgv016LMS040F010.DataSource, DataTable)
                Dim Datas() As DataRow = dt.Select("MNGITEM_CD='" & cliCom.getDtItmValue(cmb002LMS040F010.Text) & "' AND KEEPLCT_CD='" & cliCom.getDtItmValue(txt005LMS040F010.Text) & "'")
                dt = Nothing

                If Datas.Length = 1 Then
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            Throw

        End Try

    End Function

    ''' <summary>
    ''' 一覧の行制御
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setDgvRowVisible(ByVal pValueMngItem As String)
        log(logLevel.logDBG, "setDgvRowVisible", "一覧の行制御 START")

        Try
            ' Clearing the current cell first means no row stays current after the filter; only
            ' the row 0 selection below, or a later selGridRecord, marks a row.
            dgv016LMS040F010.CurrentCell = Nothing

            ' 位置（CurrencyManager.Position）の行は非表示にできないため、一覧のデータの絞込みで表示する
            ' An empty item code shows every row.
            If pValueMngItem <> "" Then
                ' For example, item code A01 shows only rows whose MNGITEM_CD is A01; the code
                ' passes through cliCom.getDtItmValue before it goes into the quoted filter.
                CType(dgv016LMS040F010.DataSource, DataTable).DefaultView.RowFilter = "MNGITEM_CD='" & cliCom.getDtItmValue(pValueMngItem) & "'"
            Else
                CType(dgv016LMS040F010.DataSource, DataTable).DefaultView.RowFilter = String.Empty
            End If

            ' Row 0 is selected only when the filter leaves at least one row.
            If dgv016LMS040F010.Rows.Count > 0 Then
                dgv016LMS040F010.Rows(0).Selected = True
            End If
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' グリッドの選択レコード取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getGridCount() As Integer
        ' Scans the rows now in the grid for the typed item and location, comparing cell 0 and
        ' cell 2 with case, kana type and width ignored, and returns the index of the last match;
        ' with no match it returns 0, the same value as a match on the first row.
        log(logLevel.logDBG, "getGridCount", "ググリッドの選択レコード取得 Start")

        Try
            Dim DgvRowCnt As Integer = 0
            Dim nowRowNo As Integer = 0

            Dim cellMngItemCd As String
            Dim cellKeepLctCd As String

            ''レコード数の取得
            For i As Integer = 0 To dgv016LMS040F010.RowCount - 1

                cellMngItemCd = CType(dgv016LMS040F010.Rows(i).Cells(0).Value, String)
                cellKeepLctCd = CType(dgv016LMS040F010.Rows(i).Cells(2).Value, String)

                If System.Globalization.CultureInfo.CurrentCulture.CompareInfo.Compare(cmb002LMS040F010.Text, cellMngItemCd, Globalization.CompareOptions.IgnoreCase Or Globalization.CompareOptions.IgnoreKanaType Or Globalization.CompareOptions.IgnoreWidth) = 0 _
                           AndAlso System.Globalization.CultureInfo.CurrentCulture.CompareInfo.Compare(txt005LMS040F010.Text, cellKeepLctCd, Globalization.CompareOptions.IgnoreCase Or Globalization.CompareOptions.IgnoreKanaType Or Globalization.CompareOptions.IgnoreWidth) = 0 Then
                    nowRowNo = i
                End If
            Next

            Return nowRowNo

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' グリッドのレコード選択処理
    ''' </summary>
    ''' <param name="selectNo"></param>
    ''' <remarks></remarks>
    Private Sub selGridRecord(ByVal selectNo As Integer, ByVal Prc As Integer)
        ' Prc 0 ignores the selectNo passed in and selects the row that matches the inputs; Prc 1
        ' selects the given position after a delete.
        log(logLevel.logDBG, "selGridRecord", "グリッドのレコード選択処理 Start")

        Try

            Select Case Prc
                Case 0
                    ''選択した行数を取得（新規追加の時に使用）
                    selectNo = getGridCount()

                    ' Because 0 also means not found, index 0 goes to the Else branch, which
                    ' selects row 0 only if it is visible; both branches scroll the chosen row to
                    ' the top.
                    If selectNo <> 0 Then
                        dgv016LMS040F010.Rows(selectNo).Selected = True
                        dgv016LMS040F010.FirstDisplayedScrollingRowIndex = selectNo
                    Else
                        ''レコードが存在する場合
                        If dgv016LMS040F010.Rows.Count > 0 AndAlso dgv016LMS040F010.Rows(0).Visible = True Then
                            dgv016LMS040F010.Rows(0).Selected = True
                            dgv016LMS040F010.FirstDisplayedScrollingRowIndex = 0

                        End If
                    End If

                Case 1

                    ''選択行が０の時は何も行わない
                    Select Case selectNo
                        Case 0


                        ' The position equals RowCount when the last row was deleted; for example,
                        ' old position 4 with 4 rows left selects row 3.
                        Case dgv016LMS040F010.RowCount
                            dgv016LMS040F010.Rows(dgv016LMS040F010.RowCount - 1).Selected = True
                            dgv016LMS040F010.FirstDisplayedScrollingRowIndex = dgv016LMS040F010.RowCount - 1
                        ' A position inside the range selects the row that moved up into it; a
                        ' position above RowCount falls to Case Else and changes nothing.
                        Case Is < dgv016LMS040F010.RowCount
                            dgv016LMS040F010.Rows(selectNo).Selected = True
                            dgv016LMS040F010.FirstDisplayedScrollingRowIndex = selectNo

                        Case Else

                    End Select


            End Select


        Catch ex As Exception
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' F7キー押下時処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Function F7KeyProc() As Boolean
        ' Runs the base handling first, then saves; errors are rethrown to the caller rather than
        ' reported here.
        log(logLevel.logNML, "F7KeyProc", "Ｆ７キー押下 Start")

        Try
            MyBase.F7KeyProc()

            UpdProc()

        Catch ex As Exception
            Throw

        End Try

        Return True

    End Function

    ''' <summary>
    ''' F5キー押下時処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Function F5KeyProc() As Boolean
        ' Runs the base handling, then the same delete as the delete button; it returns True once
        ' the delete attempt finishes without throwing.
        log(logLevel.logNML, "F5KeyProc", "Ｆ５キー押下 Start")

        Try
            MyBase.F5KeyProc()

            DelProc()

        Catch ex As Exception
            Throw

        End Try

        Return True

    End Function

    ''' <summary>
    ''' ENTERキー押下時処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Function EnterProc() As Boolean
        ' When the grid has focus and a valid current cell, Enter copies the row into the inputs
        ' and returns True without the base handling; otherwise it returns MyBase.EnterProc's
        ' result. Unlike the double-click handler, it does not refresh MngItem_tmp or
        ' MngItemKeepLct_tmp.
        log(logLevel.logNML, "EnterProc", "ＥＮＴＥＲキーによるグリッド入力部反映 Start")

        Try

            If Me.ActiveControl.Name = dgv016LMS040F010.Name Then
                If dgv016LMS040F010.CurrentCell Is Nothing OrElse dgv016LMS040F010.CurrentCell.ColumnIndex < 0 _
                OrElse dgv016LMS040F010.CurrentCell.RowIndex < 0 _
                Then
                    Return MyBase.EnterProc()
                Else
                    SelLTM_MNGITEMKEEPLCT()
                End If
            Else
                Return MyBase.EnterProc()
            End If

            Return True

        Catch ex As Exception
            Throw

        End Try

    End Function

End Class

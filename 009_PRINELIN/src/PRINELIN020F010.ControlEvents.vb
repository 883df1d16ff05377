Option Strict On
Imports PRINELIN.PRINELIN000C020
Imports PRINELIN.clsPRINELIN010F020
Imports XCM
Imports XCM.clsSysMst

Partial Public Class PRINELIN020F010
    Inherits PRINELIN000F010

#Region " Event Procedure "

#Region "共通部"

#Region "検索（日付）ボタンクリックイベント"
    ''' <summary>
    ''' 「検索（日付）」ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btn011PRINELIN020F010_Click(sender As System.Object, e As System.EventArgs) Handles btn011PRINELIN020F010.Click

        ' The search runs in a fixed order: input check, optional clear, query, limit check, merge
        ' and bind, then sort, count and control states. The count and control states are
        ' refreshed only when new rows have been merged.
        log(logLevel.logNML, "btn011PRINELIN020F010_Click", "検索（日付）ボタンクリックイベント")
        ' The outer Try/Finally restores the cursor even when ErrorProc itself throws. The early
        ' Exit Try paths also pass through it.
        Try
            Try

                ' When chkSearchDate returns False, the handler leaves before the wait cursor is
                ' set and before any data is touched, so the grid keeps its previous rows.
                If chkSearchDate() = False Then
                    Exit Try
                End If

                '一度データをクリア
                If pdtSelData IsNot Nothing Then
                    ' pdtSelData is cleared only when chkUpdated returns True. Otherwise the
                    ' previous rows stay, and the new results are merged into them at
                    ' mergeDataTable.
                    If chkUpdated() Then
                        ' Clearing the rows keeps the same DataTable object, with its columns,
                        ' bound to the grid. The merge below therefore still receives a table
                        ' rather than Nothing.
                        pdtSelData.Rows.Clear()
                    End If
                End If

                ' The wait cursor appears only after the input check passes. Every later exit,
                ' whether Exit Try or an exception, resets it in the outer Finally.
                Me.Cursor = Windows.Forms.Cursors.WaitCursor

                'データー抽出
                Using pdtDb As DataTable = getUrgedBack(clsPRINELIN010F020.Enum_SelType.NormalSelect, PRINELIN020F010.ENUM_SearchType.DATESelect)

                    ' A Nothing result and an empty result are both reported as E0004.
                    If pdtDb IsNot Nothing AndAlso pdtDb.Rows.Count > 0 Then
                        '上限件数チェック
                        If pdtDb.Rows.Count > CLng(clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.SEARCH_MAXCNT)) Then
                            ' The limit test is strictly greater-than, so a result exactly at the
                            ' limit is accepted. With a limit of 1000, a result of 1000 rows is
                            ' merged and a result of 1001 rows is refused with E0017. Any rows
                            ' cleared above stay cleared.
                            showMsg("E0017", "表示件数が" & CLng(clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.SEARCH_MAXCNT)) & "件を", "条件を見直し、再度検索してください。")
                            ' Focus returns to the input of whichever date condition is active, so
                            ' the user can change it straight away.
                            If chk005PRINELIN020F010.Checked = True Then
                                ' Only the input of the active condition gets focus. If neither
                                ' chk005 nor chk007 is checked, focus stays where it was.
                                nud006PRINELIN020F010.Focus()
                                nud006PRINELIN020F010.Select()
                            ElseIf chk007PRINELIN020F010.Checked = True Then
                                dte008PRINELIN020F010.Focus()
                            End If

                            ' Leaving here skips the sort, the count and the style update, so the
                            ' grid keeps its previous contents.
                            Exit Try
                        Else


                            'データをマージ
                            pdtSelData = mergeDataTable(pdtSelData, pdtDb)
                            'データグリッドに表示
                            dgv035PRINELIN020F010.DataSource = pdtSelData
                        End If
                    Else
                        ' Any rows cleared above stay cleared. updDisplayCount and setControlStyle
                        ' are not called on this path, so the count and the button states keep
                        ' their earlier values.
                        showMsg("E0004")
                        If chk005PRINELIN020F010.Checked = True Then
                            nud006PRINELIN020F010.Focus()
                            nud006PRINELIN020F010.Select()
                        ElseIf chk007PRINELIN020F010.Checked = True Then
                            dte008PRINELIN020F010.Focus()
                        End If
                        ' Exit Try from inside the Using block still disposes pdtDb before control
                        ' reaches the outer Finally.
                        Exit Try
                    End If
                End Using

                'ソート実行
                sortDataTable()
                '件数計算
                updDisplayCount()
                '制御設定
                setControlStyle()


                '先頭の校正状況にフォーカス
                chk005PRINELIN020F010.Focus()

            Catch ex As Exception
                ' Exceptions from the check, the query, the merge, the sort or the control styling
                ' all end here. The outer Finally then resets the cursor.
                ErrorProc(ex, True)
            End Try
        Finally
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub
#End Region

#Region "検索ボタンクリックイベント"
    Private Sub btn019PRINELIN020F010_Click(sender As System.Object, e As System.EventArgs) Handles btn019PRINELIN020F010.Click

        log(logLevel.logNML, "btn019PRINELIN020F010_Click", "条件検索ボタンクリックイベント")
        Try
            Me.Cursor = Windows.Forms.Cursors.WaitCursor

            ' The condition-search screen opens with this form as its parent, and nothing is read
            ' back here. rcvData's CST_PRINELIN010F020 branch merges returned rows into pdtSelData
            ' the same way the date search does.
            frmPRINELIN010F020 = New PRINELIN010F020(Me, True, True, True, False, Nothing)
            nextForm(frmPRINELIN010F020)

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub
#End Region

#Region "全選択ボタンクリックイベント"
    Private Sub btn026PRINELIN020F010_Click(sender As System.Object, e As System.EventArgs) Handles btn026PRINELIN020F010.Click

        log(logLevel.logNML, "btn026PRINELIN020F010_Click", "全選択ボタンクリックイベント")
        ' The wait cursor is set before the Try, so the Finally resets it on every exit, including
        ' one where ErrorProc itself throws.
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        Try
            Dim row As DataGridViewRow

            For Each row In dgv035PRINELIN020F010.Rows
                ' Only editable selection cells are changed, so rows whose selection cell is
                ' read-only keep their current state.
                If row.Cells(COL_SELECTED).ReadOnly = False Then
                    ' Rows that setDisabledGrid locked keep their read-only state, so select-all
                    ' never unlocks handled rows. The count and the button states are refreshed
                    ' after the loop.
                    row.Cells(COL_SELECTED).Value = clsConst.Enum_CheckBox_Flg.Checked
                End If
            Next

            '件数計算
            updDisplayCount()
            '制御設定
            setControlStyle()

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub
#End Region

#Region "全解除ボタンクリックイベント"
    Private Sub btn027PRINELIN020F010_Click(sender As System.Object, e As System.EventArgs) Handles btn027PRINELIN020F010.Click

        log(logLevel.logNML, "btn027PRINELIN020F010_Click", "全解除ボタンクリックイベント")

        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        Try
            Dim row As DataGridViewRow

            For Each row In dgv035PRINELIN020F010.Rows
                If row.Cells(COL_SELECTED).ReadOnly = False Then
                    ' False compares unequal to -1, which is the checked value that
                    ' setDisabledGrid and chkUpdated test for. Cleared rows are therefore neither
                    ' locked nor counted as updated.
                    row.Cells(COL_SELECTED).Value = False
                End If
            Next

            '件数計算
            updDisplayCount()
            '制御設定
            setControlStyle()

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub
#End Region

#Region "ソートボタンクリックイベント"
    Private Sub btn028PRINELIN020F010_Click(sender As System.Object, e As System.EventArgs) Handles btn028PRINELIN020F010.Click

        log(logLevel.logNML, "btn028PRINELIN020F010_Click", "ソートボタンクリックイベント")

        Try

            Me.Cursor = Windows.Forms.Cursors.WaitCursor
            ' The dictionary holds at most one entry: DataPropertyName as the key, header text as
            ' the value.
            Dim dicSort As New System.Collections.Specialized.OrderedDictionary(0)
            With Me.dgv035PRINELIN020F010
                ' The first checked radio button decides the sort key.
                Select Case True
                    ' rdo022 to rdo024 are the same buttons that getTokusaki and GetSortOrder
                    ' read. The single column offered here matches the group keys that
                    ' GetSortOrder puts in front when the sort screen's result comes back through
                    ' rcvData.
                    Case rdo022PRINELIN020F010.Checked
                        dicSort.Add(.Columns(CST_CLM_STAFFDIV_RNM).DataPropertyName,
                                    .Columns(CST_CLM_STAFFDIV_RNM).HeaderText)
                    Case rdo023PRINELIN020F010.Checked
                        dicSort.Add(.Columns(CST_CLM_BORROWER_NM).DataPropertyName,
                                    .Columns(CST_CLM_BORROWER_NM).HeaderText)
                    Case rdo024PRINELIN020F010.Checked
                        dicSort.Add(.Columns(CST_CLM_LCT_NM).DataPropertyName,
                                    .Columns(CST_CLM_LCT_NM).HeaderText)
                    ' This branch is reached only when none of rdo022 to rdo024 is checked, for
                    ' example when rdo025 is. The sort screen then gets no preset key.
                    Case Else
                        '念の為
                        dicSort = Nothing
                End Select
            End With

            '一覧のデータを列制限にかけず、単純にバックアップデータをフォームに渡す事で、
            'ソートと制御解除が可能。
            nextForm(New XSP.XSP020F010(Me.dgv035PRINELIN020F010, dicSort, Nothing))

            ' This only drops the local reference. The sort screen has already been given the
            ' dictionary.
            dicSort = Nothing

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub
#End Region

#Region "選択外クリアボタンクリックイベント"
    Private Sub btn029PRINELIN020F010_Click(sender As System.Object, e As System.EventArgs) Handles btn029PRINELIN020F010.Click

        log(logLevel.logNML, "btn029PRINELIN020F010_Click", "選択外クリアボタンクリックイベント")
        Me.Cursor = Windows.Forms.Cursors.WaitCursor

        Try

            ' pdtSelData stays Nothing until a search or rcvData fills it. Until then this button
            ' does nothing.
            If pdtSelData IsNot Nothing Then
                ' Rebinding rebuilds the grid rows. The sort flags are therefore set before
                ' sorting, and setDisabledGrid is applied again after sorting.
                pdtSelData = delUnSelectRow(pdtSelData)
                '未選択行を削除（意図しない警告表示を避ける為）
                dgv035PRINELIN020F010.DataSource = pdtSelData
                'ソートフラグ変更
                setGridSortCriteria()
                'ソート実行
                sortDataTable()
                '更新不可設定
                setDisabledGrid()
                '件数計算
                updDisplayCount()
                '制御設定
                setControlStyle()
            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub
#End Region

#Region "全クリアボタンクリックイベント"
    Private Sub btn030PRINELIN020F010_Click(sender As System.Object, e As System.EventArgs) Handles btn030PRINELIN020F010.Click

        log(logLevel.logNML, "btn030PRINELIN020F010_Click", "全クリアボタンクリックイベント")
        Try
            ' CType throws if DataSource is not a DataTable. It yields Nothing when no source is
            ' bound, and the If below then skips the clear.
            Dim pDataTable As DataTable = CType(dgv035PRINELIN020F010.DataSource, DataTable)

            ' After a search the grid is bound to pdtSelData, so this empties the same table that
            ' later searches merge into. pdtSelData itself stays non-Nothing, and no wait cursor
            ' is shown in this handler.
            If pDataTable IsNot Nothing Then

                ' Rows.Clear removes the rows outright rather than marking them Deleted.
                pDataTable.Rows.Clear()

                ' With no rows left, setControlStyle disables every control it manages, this clear
                ' button included, until a new search adds rows.
                dgv035PRINELIN020F010.DataSource = pDataTable

                '件数計算
                updDisplayCount()
                '制御設定
                setControlStyle()

                '先頭の校正状況にフォーカス（クリアポリシー）
                chk005PRINELIN020F010.Focus()
            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region

#End Region

#Region "明細部"

#Region "明細部一覧クリックイベント"
    Private Sub dgv035PRINELIN020F010_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv035PRINELIN020F010.CellClick
        ' CellClick fires for every cell, but only the trash-can column acts. The Finally resets
        ' the cursor even for clicks that changed nothing.
        log(logLevel.logNML, "dgv035PRINELIN020F010_CellClick", "明細部一覧クリックイベント")
        Try

            '明細以外チェック
            If e.RowIndex <= -1 Then
                Exit Try
            End If

            'ゴミ箱アイコンクリック
            If dgv035PRINELIN020F010.Columns(e.ColumnIndex).Name = COL_TRUSHCAN Then
                ' RemoveAt on a DataTable-bound grid deletes the underlying row, and AcceptChanges
                ' then removes that row from pdtSelData completely. AcceptChanges commits every
                ' pending change in the table, not only this deletion. setDisabledGrid then
                ' reapplies locks and colours to the rows that remain.
                Me.Cursor = Windows.Forms.Cursors.WaitCursor

                'クリックした行を削除
                dgv035PRINELIN020F010.Rows.RemoveAt(e.RowIndex)
                'データソースから削除した行を反映
                pdtSelData.AcceptChanges()
                'データグリッドビュー更新不可設定
                setDisabledGrid()
                '件数計算
                updDisplayCount()
                '制御設定
                setControlStyle()
            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try

    End Sub
#End Region

#Region "明細部一覧値変更イベント"
    Private Sub dgv035PRINELIN020F010_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv035PRINELIN020F010.CellContentClick

        ' A checkbox click leaves the new value in the edit control until it is committed.
        ' CommitEdit pushes the value into the cell first, so updDisplayCount and setControlStyle
        ' see the state the user just set.
        log(logLevel.logNML, "dgv035PRINELIN020F010_CellContentClick", "明細部一覧値変更イベント")

        Try
            '明細以外チェック
            If e.RowIndex <= -1 Then
                Exit Try
            End If

            '選択チェック
            If dgv035PRINELIN020F010.Columns(e.ColumnIndex).Name = COL_SELECTED Then

                '選択が変わったらセルの内容をすぐコミット
                dgv035PRINELIN020F010.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)

                '件数計算
                updDisplayCount()
                '制御設定
                setControlStyle()

            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region

#Region "明細部一覧値ダブルクリックイベント"
    Private Sub dgv035PRINELIN020F010_CellContentDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv035PRINELIN020F010.CellContentDoubleClick

        ' A quick second click on a checkbox raises this event instead of a second
        ' CellContentClick. The same commit and refresh therefore run here to keep the count in
        ' step.
        log(logLevel.logNML, "dgv035PRINELIN020F010_CellContentDoubleClick", "明細部一覧値ダブルクリックイベント")

        Try
            '明細以外チェック
            If e.RowIndex <= -1 Then
                Exit Try
            End If

            '選択チェック
            If dgv035PRINELIN020F010.Columns(e.ColumnIndex).Name = COL_SELECTED Then

                '選択が変わったらセルの内容をすぐコミット
                dgv035PRINELIN020F010.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)

                '件数計算
                updDisplayCount()
                '制御設定
                setControlStyle()

            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region

#Region "一覧選択変更イベント"
    Private Sub dgv035PRINELIN020F010_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles dgv035PRINELIN020F010.SelectionChanged

        log(logLevel.logNML, "dgv035PRINELIN020F010_SelectionChanged", "一覧選択変更イベント")

        '［補足事項］
        '例外が発生した場合、ユーザーの意向を確認することなく繰り返し例外が発生する為おかしなことに
        'なってしまうのでとりあえず下記の様な感じで保険をかけておきます。
        Try

            ' CurrentRow can be Nothing while the grid is empty or being rebound.
            If dgv035PRINELIN020F010.CurrentRow IsNot Nothing AndAlso
               dgv035PRINELIN020F010.CurrentRow.Index > -1 Then

                '一旦標準のテキストにもどす・・・動的に構成（【＊＊】＊＊の場合、削除後も保持する為）
                dgv035PRINELIN020F010.Columns(COL_DIV1_RNM).HeaderText = DIV1_TEXT
                ' Every header is reset first. A row with no master entry, or with an empty title,
                ' therefore never keeps the titles of the previously selected row.
                dgv035PRINELIN020F010.Columns(COL_DIV1_RNM).HeaderCell.ToolTipText = DIV1_TEXT
                dgv035PRINELIN020F010.Columns(COL_DIV2_RNM).HeaderText = DIV2_TEXT
                dgv035PRINELIN020F010.Columns(COL_DIV2_RNM).HeaderCell.ToolTipText = DIV2_TEXT
                dgv035PRINELIN020F010.Columns(COL_DATE1_RNM).HeaderText = DATE1_TEXT
                dgv035PRINELIN020F010.Columns(COL_DATE1_RNM).HeaderCell.ToolTipText = DATE1_TEXT
                dgv035PRINELIN020F010.Columns(COL_DATE2_RNM).HeaderText = DATE2_TEXT
                dgv035PRINELIN020F010.Columns(COL_DATE2_RNM).HeaderCell.ToolTipText = DATE2_TEXT
                dgv035PRINELIN020F010.Columns(COL_BYOREKI_NO).HeaderText = BYOREKI_NO_TEXT
                dgv035PRINELIN020F010.Columns(COL_BYOREKI_NO).HeaderCell.ToolTipText = BYOREKI_NO_TEXT

                '管理項目をキーにマスタから結果を取得
                Dim strMngItemCd As String = dgv035PRINELIN020F010.Rows(dgv035PRINELIN020F010.CurrentRow.Index).Cells(COL_MNGITEM_CD).Value.ToString
                ' While pdtMngItem is Nothing, the default headers set above stay. getWhereMngItem
                ' builds the filter from the row's item code.
                If pdtMngItem IsNot Nothing Then
                    ' Only the first matching master row is used.
                    Dim drMngItem() As DataRow = pdtMngItem.Select(getWhereMngItem(strMngItemCd))
                    If drMngItem.Length > 0 Then

                        '可変項目データ見出し取得結果に値が設定されていればその値で上書く
                        If String.IsNullOrEmpty(drMngItem(0).Item("DIV1TITLE_RNM").ToString) Then
                            ' The header takes the *_RNM column and the tooltip takes the matching
                            ' column without _RNM. When the *_RNM value is empty, both fall back
                            ' to the default text, even if the other column holds a value. The
                            ' same rule repeats for DIV2, DATE1, DATE2 and BYOREKI.
                            dgv035PRINELIN020F010.Columns(COL_DIV1_RNM).HeaderText = DIV1_TEXT
                            dgv035PRINELIN020F010.Columns(COL_DIV1_RNM).HeaderCell.ToolTipText = DIV1_TEXT
                        Else
                            dgv035PRINELIN020F010.Columns(COL_DIV1_RNM).HeaderText = drMngItem(0).Item("DIV1TITLE_RNM").ToString
                            dgv035PRINELIN020F010.Columns(COL_DIV1_RNM).HeaderCell.ToolTipText = drMngItem(0).Item("DIV1TITLE").ToString
                        End If

                        If String.IsNullOrEmpty(drMngItem(0).Item("DIV2TITLE_RNM").ToString) Then
                            dgv035PRINELIN020F010.Columns(COL_DIV2_RNM).HeaderText = DIV2_TEXT
                            dgv035PRINELIN020F010.Columns(COL_DIV2_RNM).HeaderCell.ToolTipText = DIV2_TEXT
                        Else
                            dgv035PRINELIN020F010.Columns(COL_DIV2_RNM).HeaderText = drMngItem(0).Item("DIV2TITLE_RNM").ToString
                            dgv035PRINELIN020F010.Columns(COL_DIV2_RNM).HeaderCell.ToolTipText = drMngItem(0).Item("DIV2TITLE").ToString
                        End If

                        If String.IsNullOrEmpty(drMngItem(0).Item("DATE1TITLE_RNM").ToString) Then
                            dgv035PRINELIN020F010.Columns(COL_DATE1_RNM).HeaderText = DATE1_TEXT
                            dgv035PRINELIN020F010.Columns(COL_DATE1_RNM).HeaderCell.ToolTipText = DATE1_TEXT
                        Else
                            dgv035PRINELIN020F010.Columns(COL_DATE1_RNM).HeaderText = drMngItem(0).Item("DATE1TITLE_RNM").ToString
                            dgv035PRINELIN020F010.Columns(COL_DATE1_RNM).HeaderCell.ToolTipText = drMngItem(0).Item("DATE1TITLE").ToString
                        End If

                        If String.IsNullOrEmpty(drMngItem(0).Item("DATE2TITLE_RNM").ToString) Then
                            dgv035PRINELIN020F010.Columns(COL_DATE2_RNM).HeaderText = DATE2_TEXT
                            dgv035PRINELIN020F010.Columns(COL_DATE2_RNM).HeaderCell.ToolTipText = DATE2_TEXT
                        Else
                            dgv035PRINELIN020F010.Columns(COL_DATE2_RNM).HeaderText = drMngItem(0).Item("DATE2TITLE_RNM").ToString
                            dgv035PRINELIN020F010.Columns(COL_DATE2_RNM).HeaderCell.ToolTipText = drMngItem(0).Item("DATE2TITLE").ToString
                        End If

                        If String.IsNullOrEmpty(drMngItem(0).Item("BYOREKITITLE_RNM").ToString) Then
                            dgv035PRINELIN020F010.Columns(COL_BYOREKI_NO).HeaderText = BYOREKI_NO_TEXT
                            dgv035PRINELIN020F010.Columns(COL_BYOREKI_NO).HeaderCell.ToolTipText = BYOREKI_NO_TEXT
                        Else
                            dgv035PRINELIN020F010.Columns(COL_BYOREKI_NO).HeaderText = drMngItem(0).Item("BYOREKITITLE_RNM").ToString
                            dgv035PRINELIN020F010.Columns(COL_BYOREKI_NO).HeaderCell.ToolTipText = drMngItem(0).Item("BYOREKITITLE").ToString
                        End If
                    End If
                End If

                'チェック制御を行っているグリッド（選択項目）の選択色をカスタマイズ
                '（選択）の色に合わせることで背景色が選択色に呑みこまれて、選択色がわからなくなるのを防止する
                dgv035PRINELIN020F010.CurrentRow.Cells(COL_SELECTED).Style.SelectionBackColor = dgv035PRINELIN020F010.CurrentRow.Cells(COL_SELECTED).Style.BackColor
                '前景色
                '（選択）の色に合わせることで背景色が選択色に呑みこまれて、選択した行にあるチェックボックスの
                'チェックマークが見えなくなるのを防止する
                dgv035PRINELIN020F010.CurrentRow.Cells(COL_SELECTED).Style.SelectionForeColor = dgv035PRINELIN020F010.CurrentRow.Cells(COL_SELECTED).Style.ForeColor

            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub
#End Region

#End Region


#End Region

#Region "個別処理"

#Region "【返却督促】タブ選択時処理"

#Region "更新ボタンクリックイベント"
    Private Sub btn038PRINELIN020F010_Click(sender As System.Object, e As System.EventArgs) Handles btn038PRINELIN020F010.Click

        log(logLevel.logNML, "btn038PRINELIN020F010_Click", "更新ボタンクリックイベント")
        Try
            Me.Cursor = Windows.Forms.Cursors.WaitCursor

            ' F7KeyProc calls the same execUrgedBack, but only while this button is enabled. Both
            ' routes therefore share the conditions that setControlStyle sets.
            execUrgedBack()

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub
#End Region

#Region "カラムヘッダークリックイベント"

    Private Sub dgv035PRINELIN020F010_ColumnHeaderMouseClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv035PRINELIN020F010.ColumnHeaderMouseClick

        log(logLevel.logNML, "dgv035PRINELIN020F010_ColumnHeaderMouseClick", "カラムヘッダクリックイベント")

        Me.Cursor = Windows.Forms.Cursors.WaitCursor

        Try
            ' An empty grid has nothing to sort.
            If CType(sender, Windows.Forms.DataGridView).Rows.Count <= 0 Then
                Exit Try
            End If
            'ソート可能カラムのみ処理
            If CType(sender, Windows.Forms.DataGridView).Columns(e.ColumnIndex).SortMode <> DataGridViewColumnSortMode.Programmatic Then
                Exit Try
            End If

            ' cliGridSort.SortRow sorts by the clicked column's DataPropertyName. As after the
            ' other re-sorts, setDisabledGrid then reapplies locks, row colours and status colours
            ' to the reordered rows.
            cliGridSort.SortRow(CType(sender, Windows.Forms.DataGridView), _
                                CType(sender, Windows.Forms.DataGridView).Columns(e.ColumnIndex).DataPropertyName, _
                                e.ColumnIndex)

            '更新不可設定
            setDisabledGrid()

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try

    End Sub

#End Region

#Region "プレビューボタンクリックイベント"
    Private Sub btn045PRINELIN020F010_Click(sender As System.Object, e As System.EventArgs) Handles btn045PRINELIN020F010.Click
        log(logLevel.logNML, "btn045PRINELIN020F010_Click", "【返却督促タブ】プレビューボタン START")

        ' Preview and print share this logic. The only difference is the second argument to
        ' exePrint_Henkyakutokusoku_itiran, which is False here and True in the print handler.
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        Dim tokusaki As Enum_Tokusaki
        ' If neither rdo043 nor rdo042 is checked, neither branch runs, and the handler only logs
        ' and resets the cursor.
        Try
            '帳票タイプで処理を分ける
            If rdo043PRINELIN020F010.Checked = True Then
                'エクセルタイプ

                '仮登録は基本１パターン
                Using frmPrinelinE010 As New PRINELIN020E010(Me, rdo053PRINELIN020F010.Checked)

                    ' The return value is not acted on. Only an exception from the print call
                    ' reaches ErrorProc.
                    Dim ret As Boolean

                    '出力先選択を行う
                    tokusaki = getTokusaki()

                    '印刷処理実行
                    ret = frmPrinelinE010.exePrint_Henkyakutokusoku_itiran(dgv035PRINELIN020F010, False, _
                                                datHenkyakuUpd, tokusaki)
                    If ret = True Then
                        '真の場合の為処理なし
                    End If
                End Using

            ElseIf rdo042PRINELIN020F010.Checked = True Then
                '帳票タイプ

                'ブックタイプで処理を分ける
                Using clsR As New PRINELIN020R010(Me, rdo049PRINELIN020F010.Checked, rdo053PRINELIN020F010.Checked, 1)

                    ' rdo049 is passed only to PRINELIN020R010, while rdo053 goes to both output
                    ' classes. The last constructor argument is the constant 1.
                    Dim ret As Boolean

                    '出力先選択を行う
                    tokusaki = getTokusaki()

                    '印刷処理実行
                    ret = clsR.exePrint_Henkyakutokusoku_itiran(dgv035PRINELIN020F010, False, _
                                                datHenkyakuUpd, tokusaki)
                    If ret = True Then
                        '真の場合の為処理なし
                    End If
                End Using
            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            '再表示
            Me.Cursor = Windows.Forms.Cursors.Default
            ' Assigning Nothing to an enum local sets it to 0, a value that no Enum_Tokusaki
            ' member has. The local goes out of scope straight after.
            tokusaki = Nothing
        End Try

    End Sub
#End Region

#Region "印刷ボタンクリック"

    Private Sub btn046PRINELIN020F010_Click(sender As System.Object, e As System.EventArgs) Handles btn046PRINELIN020F010.Click

        log(logLevel.logNML, "btn046PRINELIN020F010_Click", "【返却督促タブ】印刷ボタン START")
        ' As in the preview handler, the cursor is set before the Try, and tokusaki is read only
        ' inside the chosen branch.
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        Dim tokusaki As Enum_Tokusaki
        Try
            '帳票タイプで処理を分ける
            If rdo043PRINELIN020F010.Checked = True Then
                'エクセルタイプ

                '仮登録は基本１パターン
                Using frmPrinelinE010 As New PRINELIN020E010(Me, rdo053PRINELIN020F010.Checked)

                    Dim ret As Boolean

                    '出力先選択を行う
                    tokusaki = getTokusaki()

                    '印刷処理実行
                    ret = frmPrinelinE010.exePrint_Henkyakutokusoku_itiran(dgv035PRINELIN020F010, True, _
                                                datHenkyakuUpd, tokusaki)
                    If ret = True Then
                        '真の場合の為処理なし
                    End If
                End Using

            ElseIf rdo042PRINELIN020F010.Checked = True Then
                '帳票タイプ

                'ブックタイプで処理を分ける
                Using clsR As New PRINELIN020R010(Me, rdo049PRINELIN020F010.Checked, rdo053PRINELIN020F010.Checked, 1)

                    Dim ret As Boolean

                    '出力先選択を行う
                    tokusaki = getTokusaki()

                    '印刷処理実行
                    ret = clsR.exePrint_Henkyakutokusoku_itiran(dgv035PRINELIN020F010, True, _
                                                datHenkyakuUpd, tokusaki)
                    If ret = True Then
                        '真の場合の為処理なし
                    End If
                End Using
            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            '再表示
            Me.Cursor = Windows.Forms.Cursors.Default
            tokusaki = Nothing
        End Try

    End Sub

#End Region

#Region "頭書登録ボタンクリック"

    ''' <summary>
    ''' 頭書登録ボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn044PRINELIN020F010_Click(sender As System.Object, e As System.EventArgs) Handles btn044PRINELIN020F010.Click

        log(logLevel.logNML, "btn044PRINELIN020F010_Click", "【貸出タブ】頭書登録 START")

        Dim frmXSP As XSP.XSP050F010 = Nothing
        Try
            Me.Cursor = Windows.Forms.Cursors.WaitCursor

            frmXSP = New XSP.XSP050F010(XSP.XSP050F010.Enum_ExeMode.CREATE_LTP_ATM, 1)
            nextForm(frmXSP)

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            ' This only drops the local reference, because nextForm has already received the form.
            ' The variable is declared before the Try so that this Finally can reach it.
            frmXSP = Nothing
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try

    End Sub

#End Region

#Region "出力タイプ選択"
    ''' <summary>
    ''' 出力タイプ選択チェンジイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdo042PRINELIN020F010_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdo042PRINELIN020F010.CheckedChanged

        ' CanFocus is False while the control is hidden or disabled, so programmatic changes
        ' during setup are not logged.
        If sender IsNot Nothing AndAlso TypeOf sender Is Windows.Forms.Control AndAlso DirectCast(sender, Windows.Forms.Control).CanFocus Then
            log(logLevel.logNML, "rdo042PRINELIN020F010_CheckedChanged", "【返却督促タブ】出力タイプ選択 Start")
        End If

        Try
            ' This handler also runs when rdo042 is unchecked, so the label and group hide again
            ' when another type is chosen.
            lbl047PRINELIN020F010.Visible = Me.rdo042PRINELIN020F010.Checked()
            ' Both controls follow rdo042 exactly, so they are hidden whenever any other output
            ' type is chosen.
            grp048PRINELIN020F010.Visible = Me.rdo042PRINELIN020F010.Checked()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub
#End Region

#End Region

#End Region

#Region "個別関数"

#Region "データグリッドビュースタイル設定"
    ''' <summary>
    ''' データグリッドビュースタイル設定
    ''' </summary>
    ''' <param name="dgv"></param>
    ''' <remarks></remarks>
    Private Sub setGridStyle(ByVal dgv As Windows.Forms.DataGridView)

        log(XCM.clsSysMst.logLevel.logDBG, "setGridStyle", "データグリッドビュースタイル設定")

        Try
            ' The grid-level flag is cleared so that the column settings below decide what can be
            ' edited. A column left editable can still be locked cell by cell, as setDisabledGrid
            ' does for the selection column.
            dgv.ReadOnly = False
            ' Without this, binding a DataTable would add a column for every field beyond the
            ' designed ones.
            dgv.AutoGenerateColumns = False

            '編集不可に設定
            For Each col As Windows.Forms.DataGridViewColumn In dgv.Columns
                ' The grid stays editable overall. Only checkbox, button and image button columns
                ' remain editable, and every other column is locked.
                If TypeOf col IsNot Windows.Forms.DataGridViewCheckBoxColumn AndAlso _
                  TypeOf col IsNot Windows.Forms.DataGridViewButtonColumn AndAlso _
                  TypeOf col IsNot XCM.BT_DataGridView.DataGridViewImageButtonColumn Then
                    ' The loop covers only the columns present when it runs. A column added
                    ' afterwards keeps its own ReadOnly setting.
                    col.ReadOnly = True
                End If
            Next
        Catch ex As Exception
            ' The exception is rethrown with its original stack, so the caller's handler reports
            ' it.
            Throw
        End Try

    End Sub
#End Region

#End Region

End Class

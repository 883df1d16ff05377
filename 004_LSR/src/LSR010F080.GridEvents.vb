' Event handlers and helpers for the lending list grid dgv001LSR010F080, plus the header titles
' that follow its current row. The output button runs chkListCheck, then passes the grid and
' arXTM_ITEMLIST to a new LSR010F090 through nextForm. A click on the patient-number cell, or a
' double click on any cell outside the selection column, goes through exeShownLNM010F060, which
' opens a PRINELIN010F060 detail form. A header click sorts by that column alone through
' cliGridSort. setSelRowValueSave and setSelRowValueLoad share the pSelValue fields (PATIENT_NO,
' MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO) so the same record stays current after the sort. Whenever
' the grid has a current cell, CurrentCellChanged rebuilds column header texts and tooltips from
' the bound row through setGridHedder, setGridTitle and setStrHedder.
Imports XCM.clsCMT
Imports XCM.clsCMC
Imports XCM.clsSysMst
Imports XSP.clsGridSort

Imports PRINELIN

Partial Public Class LSR010F080
    Inherits LSR000F020

#Region "イベント"

    ''' <summary>
    ''' 出力ボタン選択時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn014LSR000F020_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn014LSR000F020.Click

        log(logLevel.logDBG, "btn014LSR000F020_Click", "出力ボタンクリック START")

        ' The early Exit Sub after a failed check still runs the Finally block, so resetting the
        ' cursor there is harmless even though the wait cursor was never set. Any exception,
        ' including one from the LSR010F090 constructor or nextForm, is reported through ErrorProc
        ' rather than propagated.
        Try
            'チェック（エラー時はメッセージ表示し終了）
            If Not chkListCheck() Then
                ' When chkListCheck returns False, no form is built; showMsg is given the code
                ' "E0005" and the handler returns.
                showMsg("E0005")
                Exit Sub
            End If
            'カーソル制御を砂時計にする
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            '入力内容格納
            fLSR010F090 = Nothing
            ' The new form receives the grid control itself and the arXTM_ITEMLIST field, not a
            ' snapshot of the rows taken here. The old reference is dropped first, so a failed
            ' constructor leaves fLSR010F090 as Nothing.
            fLSR010F090 = New LSR010F090(dgv001LSR010F080, arXTM_ITEMLIST)
            'フォーム遷移
            Call nextForm(fLSR010F090)
        Catch ex As Exception
            'エラーが発生した場合、エラーとしてログに書き出す。
            Call ErrorProc(ex, True)
        Finally
            'カーソル制御を元に戻す
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' 一覧クリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv001LSR010F080_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv001LSR010F080.CellClick

        '貸出一覧に表示されている明細情報から、該当データ修正する場合
        If pLoadFlg = True Then
            ' While pLoadFlg is True, every click is ignored before anything is logged or changed.
            Exit Sub
        End If

        '処理開始ログ
        log(logLevel.logDBG, "dgv001LSR010F080_CellContentClick", "貸出一覧クリック START")

        '行インデックス（＝-1）の場合、処理終了
        If e.RowIndex <= -1 OrElse e.ColumnIndex <= -1 Then
            ' Clicks on the column header row or the row header give an index of -1. Returning
            ' here keeps Columns(-1) from being indexed below.
            Exit Sub
        End If
        ' Toggling the selection checkbox is left to CellContentClick, which commits the edit, so
        ' a click there must not open the detail form.
        If dgv001LSR010F080.Columns(e.ColumnIndex).Name = CST_CLM_SELECTED Then
            'ユニーク選択チェック列の場合、イベント発生なし
            Exit Sub
        End If

        Try
            'カーソル制御を砂時計にする
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            ' Only the patient-number column opens the detail form on a single click. Other
            ' columns need the double click handled in CellDoubleClick.
            If dgv001LSR010F080.Columns(e.ColumnIndex).Name = CST_CLM_PATIENT_NO Then
                Call exeShownLNM010F060()
            End If

        Catch ex As Exception
            'エラーが発生した場合、エラーとしてログに書き出す
            Call ErrorProc(ex, True)
        Finally
            'カーソル制御を元に戻す
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' 一覧内容クリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv001LSR010F080_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv001LSR010F080.CellContentClick

        '処理開始ログ
        log(logLevel.logDBG, "dgv001LSR010F080_CellContentClick", "チェックボックス編集 START")

        Try
            ' A checkbox cell's new value normally stays in edit state until the cell loses focus.
            ' Committing at once writes the toggled value through to the bound row, so code that
            ' reads the column sees it immediately.
            If dgv001LSR010F080.Columns(e.ColumnIndex).Name = CST_CLM_SELECTED Then
                'チェック列をクリックした場合
                '一覧の更新を反映させる為
                dgv001LSR010F080.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If

        Catch ex As Exception
            'エラーが発生した場合、エラーとしてログに書き出す
            Call ErrorProc(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' 一覧ダブルクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv001LSR010F080_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv001LSR010F080.CellDoubleClick

        '貸出一覧に表示されている明細情報から、該当データ修正する場合
        If pLoadFlg = True Then
            ' Same pLoadFlg gate as CellClick. Both handlers must be kept in step if the gate
            ' changes.
            Exit Sub
        End If

        '処理開始ログ
        log(logLevel.logDBG, "dgv001LSR010F080_CellDoubleClick", "グリッドダブルクリック START")

        '行インデックス（＝-1）の場合、処理終了
        If e.RowIndex <= -1 OrElse e.ColumnIndex <= -1 Then
            ' Header and row-header double clicks give -1 indexes and are ignored.
            Exit Sub
        End If
        ' Double clicks on the selection checkbox column only toggle the box and never open the
        ' detail form.
        If dgv001LSR010F080.Columns(e.ColumnIndex).Name = CST_CLM_SELECTED Then
            'ユニーク選択チェック列の場合、イベント発生なし
            Exit Sub
        End If

        Try
            ' Unlike CellClick, any remaining column opens the detail form here, and no wait
            ' cursor is set. Exceptions rethrown by exeShownLNM010F060 end in ErrorProc.
            Call exeShownLNM010F060()

        Catch ex As Exception

            'エラーが発生した場合、エラーとしてログに書き出す
            Call ErrorProc(ex, True)

        End Try

    End Sub

    ''' <summary>
    ''' ヘッダークリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv001LSR010F080_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv001LSR010F080.ColumnHeaderMouseClick

        'ログ開始
        log(logLevel.logDBG, "dgv001LSR010F080_ColumnHeaderMouseClick", "ヘッダークリック START")
        'カーソル制御を砂時計にする
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' alNm holds the sort field list handed to cliGridSort. It is declared outside the Try so
        ' the Finally block can clear it even when sorting fails.
        Dim alNm As ArrayList = Nothing

        Try

            ' The current record must be captured before cliGridSort.Clear and SortRow reorder the
            ' rows, because afterwards CurrentRow may point at a different record.
            alNm = New ArrayList
            '一覧の現在行情報の保持
            Call setSelRowValueSave()
            'ソート情報をクリア
            cliGridSort.Clear()

            '生年月日 なら ＤＢ内の和暦項目でソートする
            If dgv001LSR010F080.Columns(e.ColumnIndex).DataPropertyName = "BIRTH_DT" Then
                ' Clicking a column bound to BIRTH_DT sorts on the BIRTH_DT_WST field instead. For
                ' example, DataPropertyName "BIRTH_DT" adds ("BIRTH_DT_WST", None), while
                ' "PATIENT_NO" adds ("PATIENT_NO", None).
                alNm.Add(New DictionaryEntry("BIRTH_DT_WST", XSP.clsGridSort.Enum_SortType.None))
            Else
                alNm.Add(New DictionaryEntry(dgv001LSR010F080.Columns(e.ColumnIndex).DataPropertyName, XSP.clsGridSort.Enum_SortType.None))
            End If
            ' Because cliGridSort was cleared just above, the clicked column is the only entry
            ' registered, keyed by the column's Name rather than its data field.
            cliGridSort.Add(dgv001LSR010F080.Columns(e.ColumnIndex).Name, alNm)
            ' SortRow gets both the column name and its index. How the direction is chosen is left
            ' to clsGridSort, and only Enum_SortType.None is passed in here.
            cliGridSort.SortRow(dgv001LSR010F080, dgv001LSR010F080.Columns(e.ColumnIndex).Name, e.ColumnIndex)
            Call setGridColor()
            ' This reselects the row stored by setSelRowValueSave, or the first row when it is
            ' no longer found. The pSelValue fields keep the pre-sort row.
            Call setSelRowValueLoad()

        Catch ex As Exception
            ' Failures in saving, sorting, coloring or reselecting are all reported here, so the
            ' grid may be left sorted with a different row current.
            Call ErrorProc(ex, True)
        Finally
            'カーソル制御を元に戻す
            Me.Cursor = System.Windows.Forms.Cursors.Default
            ' The list is emptied and released whether the sort succeeded or threw.
            If alNm Is Nothing = False Then
                alNm.Clear()
            End If
            alNm = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' カレントセルが変更されるタイミング
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv001LSR010F080_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv001LSR010F080.CurrentCellChanged
        '次で使われるif文にてErrorを検知させるために
        'SenderがNothingか確認をしています。

        If Not sender Is Nothing AndAlso TypeOf sender Is Control AndAlso CType(sender, Control).CanFocus = True Then
            ' The log level depends on the sender. A Control whose CanFocus is True, which
            ' requires it to be visible and enabled, logs at debug level. Any other sender logs at
            ' normal level.
            log(logLevel.logDBG, "dgv001LSR010F080_CurrentCellChanged", "カレントセルが変更されるタイミング START")
        Else
            log(logLevel.logNML, "dgv001LSR010F080_CurrentCellChanged", "カレントセルが変更されるタイミング START")
        End If

        '一覧の現在行情報の取得
        Dim dr As System.Data.DataRow
        dr = Nothing

        ' The cast requires the grid to be bound to a DataTable or DataView. Any other bound item
        ' makes the cast fail, and the Catch rethrows that exception.
        Try

            ' CurrentCell is Nothing when the grid has no rows or while it is being rebound, and
            ' the header titles are then left as they were.
            If dgv001LSR010F080.CurrentCell IsNot Nothing Then

                '一覧の現在行情報を取得
                dr = CType(dgv001LSR010F080.Rows(dgv001LSR010F080.CurrentCell.RowIndex).DataBoundItem, System.Data.DataRowView).Row
                'もし一覧行の情報が取れたら、グリッドヘッダー情報を設定
                setGridHedder(dr)
            End If
        Catch ex As Exception
            ' The exception goes back to whatever changed the current cell. For the assignment in
            ' setSelRowValueLoad, that ends in the header-click handler's ErrorProc.
            Throw
        End Try

    End Sub

#End Region

#Region "ファンクション"

    ''' <summary>
    ''' Bodyのデザインセット
    ''' </summary>
    ''' <param name="ClmNm">対象項目名</param>
    ''' <remarks></remarks>
    Private Sub setLHedColor(ByVal ClmNm As String)
        ' Colors one column's header cell with the class's lend header colors. If ClmNm is not a
        ' column name, this fails on the Columns lookup and the error is rethrown.
        Try
            'BodyClm（スプレッドデザイン取込）
            With dgv001LSR010F080.Columns(ClmNm).HeaderCell.Style
                .BackColor = backColor_LendHedderClm
                .ForeColor = ForeColor_LendHedderClm
            End With
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 明細情報画面起動
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub exeShownLNM010F060()

        ' The detail form is built from the pShownValue fields, not from the pSelValue fields
        ' saved just after, so setHedderLabel must run first. setSelRowValueSave keeps the row key
        ' so the list position can be restored later.
        log(logLevel.logNML, "opnLNM010F060", "明細情報画面起動 START")
        Try
            '選択行の内容をグローバル変数にセット
            Call setHedderLabel()
            Call setSelRowValueSave()

            fPRINELIN010F060 = Nothing
            ' The previous detail form reference is discarded before the new one is created. The
            ' last two arguments are fixed as False and True for every call from this form.
            fPRINELIN010F060 = New PRINELIN.PRINELIN010F060(pShownValueFuncMode, pShownValuePatientNo, pShownValueMngitem, pShownValueSerialNo, False, True)
            'フォーム遷移
            Call nextForm(fPRINELIN010F060)

        Catch ex As Exception
            ' Rethrown to CellClick or CellDoubleClick, which report it through ErrorProc.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 終了処理
    ''' </summary>
    ''' <param name="pRetValue">返却値</param>
    ''' <remarks></remarks>
    Private Sub EndProc(ByVal pRetValue As Enum_FormReturn, ByVal UpdSelFlg As Boolean)

        log(logLevel.logNML, "EndProc", "終了メソッド START")

        Try
            ' pReturnValue is set before Close so that it already holds the result when the
            ' closing sequence starts.
            Me.pReturnValue = pRetValue

            '自動チェックを無効にする
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            '自画面のClose
            Me.Close()

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 一覧の現在表示行情報を保持
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setSelRowValueSave()

        log(logLevel.logNML, "setSelRowValueSave", "行選択情報保持 START")
        Dim drDR As System.Data.DataRow = Nothing

        Try
            ' With no rows or no current cell, the method returns without touching the pSelValue
            ' fields, so they keep the previously saved record.
            If dgv001LSR010F080.Rows.Count < 1 Then
                '行数が１件もなければ、終了
                Exit Sub
            End If

            If dgv001LSR010F080.CurrentCell Is Nothing Then
                Exit Sub
            End If
            '一覧の現在表示行情報を取得
            drDR = CType(dgv001LSR010F080.CurrentRow.DataBoundItem, System.Data.DataRowView).Row

            ' All four key fields are read from the bound DataRow, not from the cells, so hidden
            ' or reformatted columns do not matter. CInt on a DBNull SERIAL_NO or LENDSERIAL_NO
            ' throws InvalidCastException, which is rethrown.
            With drDR

                'パラメータにセット
                pSelValuePatientNo = .Item("PATIENT_NO").ToString
                pSelValueMngCd = .Item("MNGITEM_CD").ToString
                ' The two serial numbers are stored as Integer and compared as Integer in
                ' setSelRowValueLoad, while the first two keys are compared as strings.
                pSelValueSerialNo = CInt(.Item("SERIAL_NO"))
                pSelValueLendSerialNo = CInt(.Item("LENDSERIAL_NO"))

            End With

        Catch ex As Exception
            Throw
        Finally
            drDR = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 一覧表示復元の必須情報セット
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setSelRowValueLoad()

        log(logLevel.logNML, "setSelRowValueLoad", "行選択情報復活 START")
        Dim drDR As System.Data.DataRow = Nothing

        Try
            ' An empty grid is skipped entirely. Otherwise the rows are scanned in display order,
            ' and the first one whose four keys match the saved fields wins.
            If dgv001LSR010F080.Rows.Count > 0 Then
                ' idx starts at 0, so a failed search falls back to the first row. For example, if
                ' the saved record moves to index 2 after a sort, the loop stops at i = 2 and that
                ' row becomes current and is scrolled to the top.
                Dim idx As Integer = 0
                For i As Integer = 0 To dgv001LSR010F080.Rows.Count - 1
                    Dim drv As System.Data.DataRowView = TryCast(dgv001LSR010F080.Rows(i).DataBoundItem, System.Data.DataRowView)
                    ' Rows without a DataRowView, such as a new-row placeholder whose
                    ' DataBoundItem is Nothing, are skipped instead of failing the cast.
                    If drv Is Nothing Then Continue For
                    drDR = drv.Row
                    ' A DBNull SERIAL_NO or LENDSERIAL_NO in any row scanned before the match
                    ' throws here, and the exception is rethrown.
                    If drDR.Item("PATIENT_NO").ToString = pSelValuePatientNo AndAlso drDR.Item("MNGITEM_CD").ToString = pSelValueMngCd _
                        AndAlso CInt(drDR.Item("SERIAL_NO")) = pSelValueSerialNo AndAlso CInt(drDR.Item("LENDSERIAL_NO")) = pSelValueLendSerialNo Then
                        idx = i
                        Exit For
                    End If
                Next
                ' Setting CurrentCell raises CurrentCellChanged, so the headers are rebuilt from
                ' the selected row's captions. Column 0 must be visible, because a hidden cell
                ' cannot be made current.
                dgv001LSR010F080.CurrentCell = dgv001LSR010F080.Rows(idx).Cells(0)
                ' This scrolls the grid so the restored row is the first visible one, not merely
                ' somewhere in view.
                dgv001LSR010F080.FirstDisplayedScrollingRowIndex = idx
            End If
        Catch ex As Exception
            Throw
        Finally
            drDR = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' グリッドヘッダー情報セット
    ''' </summary>
    ''' <param name="pRow">対象データロウ</param>
    ''' <remarks></remarks>
    Private Sub setGridHedder(ByVal pRow As System.Data.DataRow)

        log(logLevel.logNML, "setGridHedder", "グリッドタイトルのセット START")

        Try
            ' Every group follows the same pattern. When its flgDisp flag is False, the columns
            ' keep their existing headers. When the row's title column is DBNull or empty, fixed
            ' default captions are used. Otherwise the header uses the row's short title and the
            ' tooltip uses the full title.
            With pRow

                '区分キー１表示
                If flgDisp_Div1 = True Then

                    ' Only DIV1TITLE is checked, not DIV1TITLE_RNM. If DIV1TITLE is "A" and
                    ' DIV1TITLE_RNM is empty, setStrHedder returns "" for every header in this
                    ' group while the tooltips read "A" plus their suffix.
                    If IsDBNull(.Item("DIV1TITLE")) OrElse String.IsNullOrEmpty(.Item("DIV1TITLE").ToString) Then
                        setGridTitle(CST_CLM_DIV1_CD, "区分１", CST_HEDDER_CD, "区分１", CST_HEDDER_CD)
                        setGridTitle(CST_CLM_DIV1_NM, "区分１", CST_HEDDER_NM, "区分１", CST_TOOL_NM)
                        setGridTitle(CST_CLM_DIV1_RNM, "区分１", "", "区分１", "")
                        setGridTitle(CST_CLM_DIV1_DSP, "区分１", "順", "区分１", CST_TOOL_DSP)
                    Else
                        ' The code, name, short-name and order columns share one title and differ
                        ' only in suffix. With DIV1TITLE_RNM "B", the order column header becomes
                        ' "B順" and the short-name column header is just "B".
                        setGridTitle(CST_CLM_DIV1_CD, .Item("DIV1TITLE_RNM").ToString, CST_HEDDER_CD, .Item("DIV1TITLE").ToString, CST_HEDDER_CD)
                        setGridTitle(CST_CLM_DIV1_NM, .Item("DIV1TITLE_RNM").ToString, CST_HEDDER_NM, .Item("DIV1TITLE").ToString, CST_TOOL_NM)
                        setGridTitle(CST_CLM_DIV1_RNM, .Item("DIV1TITLE_RNM").ToString, "", .Item("DIV1TITLE").ToString, "")
                        setGridTitle(CST_CLM_DIV1_DSP, .Item("DIV1TITLE_RNM").ToString, "順", .Item("DIV1TITLE").ToString, CST_TOOL_DSP)
                    End If
                End If

                ' Same fallback and suffix rules as the first division group, applied to the DIV2
                ' columns.
                If flgDisp_Div2 = True Then
                    If IsDBNull(.Item("DIV2TITLE")) OrElse String.IsNullOrEmpty(.Item("DIV2TITLE").ToString) Then
                        setGridTitle(CST_CLM_DIV2_CD, "区分２", CST_HEDDER_CD, "区分２", CST_HEDDER_CD)
                        setGridTitle(CST_CLM_DIV2_NM, "区分２", CST_HEDDER_NM, "区分２", CST_TOOL_NM)
                        setGridTitle(CST_CLM_DIV2_RNM, "区分２", "", "区分２", "")
                        setGridTitle(CST_CLM_DIV2_DSP, "区分２", "順", "区分２", CST_TOOL_DSP)
                    Else
                        setGridTitle(CST_CLM_DIV2_CD, .Item("DIV2TITLE_RNM").ToString, CST_HEDDER_CD, .Item("DIV2TITLE").ToString, CST_HEDDER_CD)
                        setGridTitle(CST_CLM_DIV2_NM, .Item("DIV2TITLE_RNM").ToString, CST_HEDDER_NM, .Item("DIV2TITLE").ToString, CST_TOOL_NM)
                        setGridTitle(CST_CLM_DIV2_RNM, .Item("DIV2TITLE_RNM").ToString, "", .Item("DIV2TITLE").ToString, "")
                        setGridTitle(CST_CLM_DIV2_DSP, .Item("DIV2TITLE_RNM").ToString, "順", .Item("DIV2TITLE").ToString, CST_TOOL_DSP)
                    End If
                End If

                '日付１
                If flgDisp_Date1 = True Then
                    ' The date columns get no suffix, so header and tooltip are the bare title, or
                    ' "日付１" when the row has none.
                    If IsDBNull(.Item("DATE1TITLE")) OrElse String.IsNullOrEmpty(.Item("DATE1TITLE").ToString) Then
                        setGridTitle(CST_CLM_DATE1, "日付１", "", "日付１", "")
                    Else
                        setGridTitle(CST_CLM_DATE1, .Item("DATE1TITLE_RNM").ToString, "", .Item("DATE1TITLE").ToString, "")
                    End If
                End If


                '日付２
                If flgDisp_Date2 = True Then
                    If IsDBNull(.Item("DATE2TITLE")) OrElse String.IsNullOrEmpty(.Item("DATE2TITLE").ToString) Then
                        setGridTitle(CST_CLM_DATE2, "日付２", "", "日付２", "")
                    Else
                        setGridTitle(CST_CLM_DATE2, .Item("DATE2TITLE_RNM").ToString, "", .Item("DATE2TITLE").ToString, "")
                    End If
                End If

                '管理項目コンボ１タイトル設定
                If flgDisp_MCmb1 = True Then
                    ' The defaults here come from the CST_RTITLE and CST_TITLE constants rather
                    ' than literals. Headers use the short constant and tooltips the full one.
                    If IsDBNull(.Item("MNGITEMCMB1TITLE")) OrElse String.IsNullOrEmpty(.Item("MNGITEMCMB1TITLE").ToString) Then
                        setGridTitle(CST_CLM_MCMB1_CD, CST_RTITLE_MCMB1, CST_HEDDER_CD, CST_TITLE_MCMB1, CST_HEDDER_CD)
                        setGridTitle(CST_CLM_MCMB1_NM, CST_RTITLE_MCMB1, CST_HEDDER_NM, CST_TITLE_MCMB1, CST_TOOL_NM)
                        setGridTitle(CST_CLM_MCMB1_RNM, CST_RTITLE_MCMB1, "", CST_TITLE_MCMB1, "")
                        setGridTitle(CST_CLM_MCMB1_DSP, CST_RTITLE_MCMB1, "順", CST_TITLE_MCMB1, CST_TOOL_DSP)
                    Else
                        setGridTitle(CST_CLM_MCMB1_CD, .Item("MNGITEMCMB1TITLE_RNM").ToString, CST_HEDDER_CD, .Item("MNGITEMCMB1TITLE").ToString, CST_HEDDER_CD)
                        setGridTitle(CST_CLM_MCMB1_NM, .Item("MNGITEMCMB1TITLE_RNM").ToString, CST_HEDDER_NM, .Item("MNGITEMCMB1TITLE").ToString, CST_TOOL_NM)
                        setGridTitle(CST_CLM_MCMB1_RNM, .Item("MNGITEMCMB1TITLE_RNM").ToString, "", .Item("MNGITEMCMB1TITLE").ToString, "")
                        setGridTitle(CST_CLM_MCMB1_DSP, .Item("MNGITEMCMB1TITLE_RNM").ToString, "順", .Item("MNGITEMCMB1TITLE").ToString, CST_TOOL_DSP)
                    End If
                End If

                '管理項目コンボ２タイトル設定
                If flgDisp_MCmb2 = True Then
                    If IsDBNull(.Item("MNGITEMCMB2TITLE")) OrElse String.IsNullOrEmpty(.Item("MNGITEMCMB2TITLE").ToString) Then
                        setGridTitle(CST_CLM_MCMB2_CD, CST_RTITLE_MCMB2, CST_HEDDER_CD, CST_TITLE_MCMB2, CST_HEDDER_CD)
                        setGridTitle(CST_CLM_MCMB2_NM, CST_RTITLE_MCMB2, CST_HEDDER_NM, CST_TITLE_MCMB2, CST_TOOL_NM)
                        setGridTitle(CST_CLM_MCMB2_RNM, CST_RTITLE_MCMB2, "", CST_TITLE_MCMB2, "")
                        setGridTitle(CST_CLM_MCMB2_DSP, CST_RTITLE_MCMB2, "順", CST_TITLE_MCMB2, CST_TOOL_DSP)
                    Else
                        setGridTitle(CST_CLM_MCMB2_CD, .Item("MNGITEMCMB2TITLE_RNM").ToString, CST_HEDDER_CD, .Item("MNGITEMCMB2TITLE").ToString, CST_HEDDER_CD)
                        setGridTitle(CST_CLM_MCMB2_NM, .Item("MNGITEMCMB2TITLE_RNM").ToString, CST_HEDDER_NM, .Item("MNGITEMCMB2TITLE").ToString, CST_TOOL_NM)
                        setGridTitle(CST_CLM_MCMB2_RNM, .Item("MNGITEMCMB2TITLE_RNM").ToString, "", .Item("MNGITEMCMB2TITLE").ToString, "")
                        setGridTitle(CST_CLM_MCMB2_DSP, .Item("MNGITEMCMB2TITLE_RNM").ToString, "順", .Item("MNGITEMCMB2TITLE").ToString, CST_TOOL_DSP)
                    End If
                End If

                '管理項目テキスト１
                If flgDisp_MText1 = True Then
                    ' Text item columns have a single column each, so only one setGridTitle call
                    ' is needed, again with no suffix.
                    If IsDBNull(.Item("MNGITEMTEXT1TITLE")) OrElse String.IsNullOrEmpty(.Item("MNGITEMTEXT1TITLE").ToString) Then
                        setGridTitle(CST_CLM_MTEXT1, CST_RTITLE_MTXT1, "", CST_TITLE_MTXT1, "")
                    Else
                        setGridTitle(CST_CLM_MTEXT1, .Item("MNGITEMTEXT1TITLE_RNM").ToString, "", .Item("MNGITEMTEXT1TITLE").ToString, "")

                    End If
                End If

                '管理項目テキスト2
                If flgDisp_MText2 = True Then
                    If IsDBNull(.Item("MNGITEMTEXT2TITLE")) OrElse String.IsNullOrEmpty(.Item("MNGITEMTEXT2TITLE").ToString) Then
                        setGridTitle(CST_CLM_MTEXT2, CST_RTITLE_MTXT2, "", CST_TITLE_MTXT2, "")
                    Else
                        setGridTitle(CST_CLM_MTEXT2, .Item("MNGITEMTEXT2TITLE_RNM").ToString, "", .Item("MNGITEMTEXT2TITLE").ToString, "")
                    End If
                End If

                '管理項目チェック1
                If flgDisp_MChk1 = True Then
                    ' The check columns take their header from the MNGITEMCHK1TITLE1 field rather
                    ' than a _RNM field. When the title is missing, the header falls back to "①"
                    ' and the tooltip to CST_TITLE_MCHK1.
                    If IsDBNull(.Item("MNGITEMCHK1TITLE")) OrElse String.IsNullOrEmpty(.Item("MNGITEMCHK1TITLE").ToString) Then
                        setGridTitle(CST_CLM_MCHK1, "①", "", CST_TITLE_MCHK1, "")
                    Else
                        setGridTitle(CST_CLM_MCHK1, .Item("MNGITEMCHK1TITLE1").ToString, "", .Item("MNGITEMCHK1TITLE").ToString, "")
                    End If
                End If

                '管理項目チェック2
                If flgDisp_MChk2 = True Then
                    If IsDBNull(.Item("MNGITEMCHK2TITLE")) OrElse String.IsNullOrEmpty(.Item("MNGITEMCHK2TITLE").ToString) Then
                        setGridTitle(CST_CLM_MCHK2, "②", "", CST_TITLE_MCHK2, "")
                    Else
                        setGridTitle(CST_CLM_MCHK2, .Item("MNGITEMCHK2TITLE1").ToString, "", .Item("MNGITEMCHK2TITLE").ToString, "")
                    End If
                End If

                '管理項目チェック3
                If flgDisp_MChk3 = True Then
                    If IsDBNull(.Item("MNGITEMCHK3TITLE")) OrElse String.IsNullOrEmpty(.Item("MNGITEMCHK3TITLE").ToString) Then
                        setGridTitle(CST_CLM_MCHK3, "③", "", CST_TITLE_MCHK3, "")
                    Else
                        setGridTitle(CST_CLM_MCHK3, .Item("MNGITEMCHK3TITLE1").ToString, "", .Item("MNGITEMCHK3TITLE").ToString, "")
                    End If
                End If

                '管理項目チェック4
                If flgDisp_MChk4 = True Then
                    If IsDBNull(.Item("MNGITEMCHK4TITLE")) OrElse String.IsNullOrEmpty(.Item("MNGITEMCHK4TITLE").ToString) Then
                        setGridTitle(CST_CLM_MCHK4, "④", "", CST_TITLE_MCHK4, "")
                    Else
                        setGridTitle(CST_CLM_MCHK4, .Item("MNGITEMCHK4TITLE1").ToString, "", .Item("MNGITEMCHK4TITLE").ToString, "")
                    End If
                End If

                '物番号
                If flgDisp_Byoreki = True Then
                    ' The default caption for this column is the same literal for header and
                    ' tooltip.
                    If IsDBNull(.Item("BYOREKITITLE")) OrElse String.IsNullOrEmpty(.Item("BYOREKITITLE").ToString) Then
                        setGridTitle(CST_CLM_BYOREKI, "物番号", "", "物番号", "")
                    Else
                        setGridTitle(CST_CLM_BYOREKI, .Item("BYOREKITITLE_RNM").ToString, "", .Item("BYOREKITITLE").ToString, "")
                    End If
                End If
                '管理項目テキスト３
                If flgDisp_MText3 = True Then
                    ' Same rule as the other text items, using the third text title fields.
                    If IsDBNull(.Item("MNGITEMTEXT3TITLE")) OrElse String.IsNullOrEmpty(.Item("MNGITEMTEXT3TITLE").ToString) Then
                        setGridTitle(CST_CLM_MTEXT3, CST_RTITLE_MTXT3, "", CST_TITLE_MTXT3, "")
                    Else
                        setGridTitle(CST_CLM_MTEXT3, .Item("MNGITEMTEXT3TITLE_RNM").ToString, "", .Item("MNGITEMTEXT3TITLE").ToString, "")
                    End If
                End If

                '貸出項目
                '貸出項目コンボ１タイトル設定
                If flgDisp_LCmb1 = True Then
                    ' Lend item titles come from datLTM_FREEITEM, not from pRow, so they are the
                    ' same for every row. When the title is empty, nothing is set and the column
                    ' keeps its current header.
                    If Not String.IsNullOrEmpty(datLTM_FREEITEM.LENDCMB1TITLE_NM) Then
                        setGridTitle(CST_CLM_LCMB1_CD, datLTM_FREEITEM.LENDCMB1TITLE_RNM, CST_HEDDER_CD, datLTM_FREEITEM.LENDCMB1TITLE_NM, CST_HEDDER_CD)
                        setGridTitle(CST_CLM_LCMB1_NM, datLTM_FREEITEM.LENDCMB1TITLE_RNM, CST_HEDDER_NM, datLTM_FREEITEM.LENDCMB1TITLE_NM, CST_TOOL_NM)
                        setGridTitle(CST_CLM_LCMB1_RNM, datLTM_FREEITEM.LENDCMB1TITLE_RNM, "", datLTM_FREEITEM.LENDCMB1TITLE_NM, "")
                        setGridTitle(CST_CLM_LCMB1_DSP, datLTM_FREEITEM.LENDCMB1TITLE_RNM, "順", datLTM_FREEITEM.LENDCMB1TITLE_NM, CST_TOOL_DSP)
                    End If
                End If

                '貸出項目コンボ２タイトル設定
                If flgDisp_LCmb2 = True Then
                    ' Same rule as the first lend combo, for the second combo's four columns.
                    If Not String.IsNullOrEmpty(datLTM_FREEITEM.LENDCMB2TITLE_NM) Then
                        setGridTitle(CST_CLM_LCMB2_CD, datLTM_FREEITEM.LENDCMB2TITLE_RNM, CST_HEDDER_CD, datLTM_FREEITEM.LENDCMB2TITLE_NM, CST_HEDDER_CD)
                        setGridTitle(CST_CLM_LCMB2_NM, datLTM_FREEITEM.LENDCMB2TITLE_RNM, CST_HEDDER_NM, datLTM_FREEITEM.LENDCMB2TITLE_NM, CST_TOOL_NM)
                        setGridTitle(CST_CLM_LCMB2_RNM, datLTM_FREEITEM.LENDCMB2TITLE_RNM, "", datLTM_FREEITEM.LENDCMB2TITLE_NM, "")
                        setGridTitle(CST_CLM_LCMB2_DSP, datLTM_FREEITEM.LENDCMB2TITLE_RNM, "順", datLTM_FREEITEM.LENDCMB2TITLE_NM, CST_TOOL_DSP)
                    End If
                End If

                '貸出項目テキスト１
                If flgDisp_LText1 = True Then
                    ' Only the full title name is tested. An empty LENDTEXT1TITLE_RNM would still
                    ' yield an empty header.
                    If Not String.IsNullOrEmpty(datLTM_FREEITEM.LENDTEXT1TITLE_NM) Then
                        setGridTitle(CST_CLM_LTEXT1, datLTM_FREEITEM.LENDTEXT1TITLE_RNM, "", datLTM_FREEITEM.LENDTEXT1TITLE_NM, "")
                    End If
                End If

                '貸出項目テキスト2
                If flgDisp_LText2 = True Then
                    If Not String.IsNullOrEmpty(datLTM_FREEITEM.LENDTEXT2TITLE_NM) Then
                        setGridTitle(CST_CLM_LTEXT2, datLTM_FREEITEM.LENDTEXT2TITLE_RNM, "", datLTM_FREEITEM.LENDTEXT2TITLE_NM, "")
                    End If
                End If

                '貸出項目チェック1
                If flgDisp_LChk1 = True Then
                    ' Lend check columns use the same name-based test with no default caption.
                    If Not String.IsNullOrEmpty(datLTM_FREEITEM.LENDCHK1TITLE_NM) Then
                        setGridTitle(CST_CLM_LCHK1, datLTM_FREEITEM.LENDCHK1TITLE_RNM, "", datLTM_FREEITEM.LENDCHK1TITLE_NM, "")
                    End If
                End If

                '貸出項目チェック2
                If flgDisp_LChk2 = True Then
                    If Not String.IsNullOrEmpty(datLTM_FREEITEM.LENDCHK2TITLE_NM) Then
                        setGridTitle(CST_CLM_LCHK2, datLTM_FREEITEM.LENDCHK2TITLE_RNM, "", datLTM_FREEITEM.LENDCHK2TITLE_NM, "")
                    End If
                End If

            End With

        Catch ex As Exception
            ' A title column missing from pRow's table throws when indexed by name. The exception
            ' is rethrown to CurrentCellChanged and then further up.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' グリッドヘッダー情報セット
    ''' </summary>
    ''' <param name="pClm">対象データクラム</param>
    ''' <param name="pHedderText">ヘッダーテキスト</param>
    ''' <param name="pHedderHuka">ヘッダー付加情報</param>
    ''' <param name="pToolText">ツールチップテキスト</param>
    ''' <param name="pToolHuka">ツールチップ付加情報</param>
    ''' <remarks></remarks>
    Private Sub setGridTitle(ByVal pClm As String, ByVal pHedderText As String, ByVal pHedderHuka As String, ByVal pToolText As String, ByVal pToolHuka As String)

        log(logLevel.logNML, "setGridTitle", "ヘッダータイトル明細セット START")

        Try

            ' Header and tooltip are built independently, so one can be empty while the other has
            ' text. pClm must be a column Name in the grid or the lookup fails and the error is
            ' rethrown.
            dgv001LSR010F080.Columns(pClm).HeaderText = setStrHedder(pHedderText, pHedderHuka)
            dgv001LSR010F080.Columns(pClm).ToolTipText = setStrHedder(pToolText, pToolHuka)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 文字の編集を行う
    ''' </summary>
    ''' <param name="pMoto">編集対象となる文字列</param>
    ''' <param name="pHuka">編集内容</param>
    ''' <returns>編集を行った結果を返す</returns>
    ''' <remarks>編集対象が空の場合、""を返す。</remarks>
    Private Function setStrHedder(ByVal pMoto As String, ByVal pHuka As String) As String

        log(logLevel.logNML, "setStrHedder", "タイトル文字セット START")

        Try

            ' An empty or Nothing base returns "" even when a suffix is given, so a column never
            ' shows a suffix on its own. For example, ("", "順") gives "" and ("A", "順") gives
            ' "A順".
            If String.IsNullOrEmpty(pMoto) Then Return ""
            Return pMoto & pHuka

        Catch ex As Exception

            Throw

        End Try

    End Function

#End Region

End Class

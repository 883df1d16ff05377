' Handles the lending-list grid's events on this form. A click on the patient-number column opens
' the PRINELIN010F060 detail form, and a double-click on that column or the selection column does
' too. A header click re-sorts the rows by that one column. A change of current cell retitles the
' optional columns from that row's title fields. Sorting and the detail form share three
' selection-key fields: setSelRowValueSave copies them from the current row, and
' setSelRowValueLoad finds that row again after a sort and makes it current, which can raise
' CurrentCellChanged and refresh the headers.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports XCM.clsCom
Imports XCM.clsConst
Imports XCM.clsSysMst
Imports XCM.clsReportCom
Imports XSP

Partial Public Class LSR010F060
    Inherits LSR000F020

#Region "プロパティー関連"

#End Region

#Region "メソッド"
#Region "イベント"
#Region "貸出一覧クリックイベント"
    ''' <summary>
    ''' dgv001LSR010F060_CellClick()
    ''' </summary>
    ''' <remarks>
    ''' <para>作成情報：2013/04/01</para>
    ''' <para>改  修  履  歴：</para>
    ''' <para>貸出一覧クリック処理</para>
    ''' </remarks>
    Private Sub dgv001LSR010F060_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv001LSR010F060.CellClick

        '初期表示中は処理を行わない
        If pLoadFlg = True Then
            ' While pLoadFlg is True the grid is still being filled, and clicks raised by binding
            ' must not open the detail form.
            Exit Sub
        End If

        log(clsSysMst.logLevel.logDBG, "dgv001LSR010F060_CellContentClick", "貸出一覧クリック START")

        ' A click on a header (RowIndex -1) or on the row-header strip (ColumnIndex -1) has no
        ' data cell, so it is ignored here; header clicks are handled by ColumnHeaderMouseClick
        ' instead.
        If e.RowIndex <= -1 _
            OrElse e.ColumnIndex <= -1 Then
            Exit Sub
        End If

        ' Clicks on the selection checkbox column are left to CellContentClick, which commits the
        ' tick, so a single click there never opens the detail form.
        If dgv001LSR010F060.Columns(e.ColumnIndex).Name = CST_CLM_SELECTED Then
            Exit Sub
        End If

        ' The wait cursor is set only after all early exits, so the Finally block always has a
        ' cursor to restore and no exit path leaves it stuck as an hourglass.
        Try
            Me.Cursor = Cursors.WaitCursor
            'チェックボックス以外をクリック
            If dgv001LSR010F060.Columns(e.ColumnIndex).Name = CST_CLM_PATIENT_NO Then
                ' Only the patient-number column opens the detail form on a single click; every
                ' other data column merely moves the current cell.
                exeShownLNM010F060()
            End If
        Catch ex As Exception
            ' Failures while opening the detail form are passed to ErrorProc rather than rethrown,
            ' so the event handler itself ends normally.
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#End Region
#Region "チェックボックス編集完了イベント"
    ''' <summary>
    ''' dgv001LSR010F060_CellContentClick()
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>編集完了時にチェックボックスのイベントをコミットする</remarks>
    Private Sub dgv001LSR010F060_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv001LSR010F060.CellContentClick
        ' Runs with no pLoadFlg or index check, so it reacts to checkbox clicks even during
        ' initial display.
        log(clsSysMst.logLevel.logDBG, "dgv001LSR010F060_CellContentClick", "チェックボックス編集 START")
        Try
            If dgv001LSR010F060.Columns(e.ColumnIndex).Name = CST_CLM_SELECTED Then
                ' A DataGridView checkbox cell stays in edit mode until the cell is left;
                ' committing here writes the tick into the cell value straight away, so code
                ' reading the SELECTED values sees it without the user first moving to another
                ' cell.
                dgv001LSR010F060.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region
#Region "グリッドダブルクリックイベント"
    ''' <summary>
    ''' dgv001LSR010F060_CellDoubleClick()
    ''' </summary>
    ''' <remarks>
    ''' <para>作成情報：2013/04/01</para>
    ''' <para>改  修  履  歴：</para>
    ''' <para>グリッドダブルクリックイベント処理</para>
    ''' </remarks>
    Private Sub dgv001LSR010F060_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv001LSR010F060.CellDoubleClick

        '初期表示中は処理を行わない
        If pLoadFlg = True Then
            ' Same guard as CellClick: double-clicks raised while the grid is still loading do
            ' nothing.
            Exit Sub
        End If

        log(clsSysMst.logLevel.logDBG, "dgv001LSR010F060_CellDoubleClick", "グリッドダブルクリック START")

        ' Double-clicks on header cells or the row-header strip carry -1 indexes and are ignored.
        If e.RowIndex <= -1 _
            OrElse e.ColumnIndex <= -1 Then
            Exit Sub
        End If

        ' Only two columns open the detail form on a double-click: the selection checkbox column
        ' and the patient-number column. A double-click on the checkbox column therefore both
        ' toggles the tick (via CellContentClick) and opens the form.
        If _
            (dgv001LSR010F060.Columns(e.ColumnIndex).Name <> CST_CLM_SELECTED) _
        AndAlso _
            (dgv001LSR010F060.Columns(e.ColumnIndex).Name <> CST_CLM_PATIENT_NO) Then

            Exit Sub

        End If

        Try
            exeShownLNM010F060()
        Catch ex As Exception
            ' Unlike CellClick, this path does not show a wait cursor while the detail form is
            ' being built.
            ErrorProc(ex, True)
        End Try

    End Sub

#End Region
#Region "グリッドヘッダークリックイベント"
    ''' <summary>
    ''' dgv001LSR010F060_ColumnHeaderMouseClick()
    ''' </summary>
    ''' <remarks>
    ''' <para>作成情報：2013/04/01</para>
    ''' <para>改  修  履  歴：</para>
    ''' <para>グリッドヘッダークリックイベント処理</para>
    ''' </remarks>
    Private Sub dgv001LSR010F060_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv001LSR010F060.ColumnHeaderMouseClick
        ' Sorts the list by the clicked column while keeping the selected row current. Order: save
        ' the current row's keys, replace the sort definition, sort, recolour, then restore the
        ' row. Skipping the save step would make the restore step look for stale keys.
        log(clsSysMst.logLevel.logDBG, "dgv001LSR010F060_ColumnHeaderMouseClick", "ヘッダークリック START")

        '砂時計表示
        Me.Cursor = Cursors.WaitCursor

        ' Declared outside Try so that the Finally block can still see it and clear it when the
        ' exit at the column check is taken.
        Dim aryList As ArrayList = Nothing

        Try

            aryList = New ArrayList

            ' Header clicks on the row-header corner (ColumnIndex below 0) or on the selection
            ' checkbox column do not sort. The exit inside Try still runs Finally, so the cursor
            ' set above is restored.
            If _
              e.ColumnIndex < 0 _
              OrElse _
              dgv001LSR010F060.Columns(e.ColumnIndex).Name = CST_CLM_SELECTED Then

                '必須項目無し
                Exit Sub

            End If

            'カレントセルの情報入れ込み
            setSelRowValueSave()

            ' The sort definition is cleared on every header click, so each sort uses only the
            ' clicked column; keys from earlier clicks are not kept as secondary keys.
            cliGridSort.Clear()

            ' A column bound to BIRTH_DT is sorted by the BIRTH_DT_WST field instead. Every other
            ' column is sorted by its own DataPropertyName.
            If dgv001LSR010F060.Columns(e.ColumnIndex).DataPropertyName = "BIRTH_DT" Then

                aryList.Add(New DictionaryEntry("BIRTH_DT_WST", clsGridSort.Enum_SortType.NONE))

            Else

                aryList.Add(New DictionaryEntry(dgv001LSR010F060.Columns(e.ColumnIndex).DataPropertyName, clsGridSort.Enum_SortType.NONE))


            End If

            ' The sort definition is registered under the column's Name, not its DataPropertyName,
            ' and SortRow is then called with that same Name plus the column index. The two
            ' strings must match for the sort to find its key list.
            cliGridSort.Add(dgv001LSR010F060.Columns(e.ColumnIndex).Name, aryList)
            ' Sorting rebuilds the row order, so the row colours and the current cell set before
            ' it no longer match. The two calls that follow re-apply them.
            cliGridSort.SortRow(dgv001LSR010F060, dgv001LSR010F060.Columns(e.ColumnIndex).Name, e.ColumnIndex)

            'グリッド色設定
            setGridColor()

            '行復活
            'カレントセルを復活
            setSelRowValueLoad()

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            ' Restores the default cursor on every path, including the early exit and the error
            ' path.
            Me.Cursor = Cursors.Default

            ' The list is emptied and released here rather than after the sort, so it is also
            ' cleaned up when an exception skips the rest of the Try block.
            If aryList Is Nothing = False Then
                aryList.Clear()
            End If

            aryList = Nothing
        End Try

    End Sub
#End Region
#Region "グリッドカレントセル変更イベント"
    ''' <summary>
    ''' グリッドカレントセル変更イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv001LSR010F060_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv001LSR010F060.CurrentCellChanged

        ' Both branches write the same log text, so whether the sender can take focus changes
        ' nothing but which line runs.
        If _
        (sender Is Nothing = False) _
          AndAlso _
        (TypeOf (sender) Is Control) _
          AndAlso _
        (DirectCast(sender, Control).CanFocus = True) Then
            log(clsSysMst.logLevel.logDBG, "dgv001LSR010F060_CurrentCellChanged", "カレントセルが変更されるタイミング START")
        Else
            log(clsSysMst.logLevel.logDBG, "dgv001LSR010F060_CurrentCellChanged", "カレントセルが変更されるタイミング START")
        End If

        Dim datRow As DataRow = Nothing

        Try
            ' CurrentCell is Nothing when the grid is empty or the current cell was cleared; the
            ' header titles are then left as they were.
            If dgv001LSR010F060.CurrentCell Is Nothing = False Then
                ' The grid must be bound to DataRowView items, such as a DataTable's default view;
                ' any other bound type makes this CType throw, and the exception is rethrown to
                ' whoever raised the event.
                datRow = CType(dgv001LSR010F060.Rows(dgv001LSR010F060.CurrentCell.RowIndex).DataBoundItem, DataRowView).Row

                'グリッドタイトル設定
                setGridHedder(datRow)
            End If

        Catch ex As Exception
            Throw
        End Try

    End Sub
#End Region
#End Region

#Region "内部メソッド"

    ''' <summary>
    ''' 明細情報画面起動
    ''' </summary>
    Private Sub exeShownLNM010F060()

        ' Builds a new detail form each time and hands it to nextForm. setHedderLabel runs first,
        ' then the current row's keys are saved, and only then does the constructor read the
        ' pShownValue fields.
        log(clsSysMst.logLevel.logDBG, "exeShownLNM010F060", "明細情報画面起動 START")

        Try
            ' Runs before the form is created, so anything it prepares is in place when the
            ' pShownValue arguments are read a few lines below.
            setHedderLabel()

            'カレントセルの情報入れ込み
            setSelRowValueSave()

            'フォーム破棄
            fPRINELIN010F060 = Nothing

            '検索確認
            fPRINELIN010F060 = New PRINELIN.PRINELIN010F060(pShownValueFuncMode, pShownValuePatientNo, pShownValueMngitem, pShownValueSerialNo, False, True)

            ' Exceptions from building or showing the form are rethrown; the calling click
            ' handlers catch them and pass them to ErrorProc.
            nextForm(fPRINELIN010F060)

        Catch ex As Exception

            Throw

        End Try

    End Sub
#Region "終了メソッド"
    ''' <summary>
    ''' EndProc
    ''' </summary>
    ''' <param name="pRetValue"></param>
    ''' <remarks></remarks>
    Private Sub EndProc(ByVal pRetValue As Enum_FormReturn, ByVal UpdSelFlg As Boolean)

        ' Records the result for the caller in pReturnValue and then closes the form.
        log(clsSysMst.logLevel.logDBG, "EndProc", "終了メソッド START")

        Try

            '戻り値設定
            pReturnValue = pRetValue

            'END処理
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            ' AutoValidate is switched off just before Close so that validation of the focused
            ' control cannot run during closing and cancel it.
            Me.Close()

        Catch ex As Exception
            Throw

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' 選択行の選択キー情報を保存
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setSelRowValueSave()

        ' Copies the current row's three key values into the pSelValue fields. With no rows or no
        ' current cell it returns early, and the values saved last time stay as they were.
        log(clsSysMst.logLevel.logDBG, "setSelRowValueSave", "行選択情報保持 START")

        Dim datRow As DataRow = Nothing

        Try

            If dgv001LSR010F060.Rows.Count() < 1 Then
                Exit Sub
            End If

            If dgv001LSR010F060.CurrentCell Is Nothing Then
                Exit Sub
            End If

            ' CurrentRow is used here, while the check above tests CurrentCell; the two point at
            ' the same row whenever a current cell exists.
            datRow = CType(dgv001LSR010F060.CurrentRow.DataBoundItem, DataRowView).Row

            With datRow

                '検索項目設定
                pSelValuePatientNo = .Item("PATIENT_NO").ToString()
                pSelValueMngCd = .Item("MNGITEM_CD").ToString()
                ' SERIAL_NO is converted with CInt; a DBNull or non-numeric value makes CInt
                ' throw, and the exception is rethrown to the caller.
                pSelValueSerialNo = CInt(.Item("SERIAL_NO"))

            End With

        Catch ex As Exception

            Throw

        Finally
            '後処理
            datRow = Nothing

        End Try

    End Sub


    ''' <summary>
    ''' 選択行の選択キー情報をロード
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setSelRowValueLoad()

        ' Looks the saved row up again by its key values; the existing comment below describes
        ' where the current cell lands.
        log(clsSysMst.logLevel.logDBG, "setSelRowValueLoad", "行選択情報復活 START")

        Dim datRow As DataRow = Nothing

        Try

            If dgv001LSR010F060.Rows.Count > 0 Then
                ' After sorting, the current cell moves to the row stored by setSelRowValueSave,
                ' or to the first row when it is no longer found, and the list scrolls to it. With
                ' no rows, nothing moves.
                Dim idx As Integer = 0
                ' The search is a linear scan in display order, and the first row matching all
                ' three keys wins. Example: with keys ("123", "A", 2) and sorted rows
                ' ("123","A",1), ("123","A",2), the loop stops at index 1.
                For i As Integer = 0 To dgv001LSR010F060.Rows.Count - 1
                    datRow = CType(dgv001LSR010F060.Rows(i).DataBoundItem, DataRowView).Row
                    ' All three keys must match. Patient number and management code are compared
                    ' as strings, and the serial number as an integer, the same way
                    ' setSelRowValueSave stored them.
                    If datRow.Item("PATIENT_NO").ToString() = pSelValuePatientNo AndAlso datRow.Item("MNGITEM_CD").ToString() = pSelValueMngCd _
                        AndAlso CInt(datRow.Item("SERIAL_NO")) = pSelValueSerialNo Then
                        idx = i
                        Exit For
                    End If
                Next
                ' The current cell is set to column 0 of the found row. This raises
                ' CurrentCellChanged when the cell differs, and that handler rebuilds the header
                ' titles from the newly current row.
                dgv001LSR010F060.CurrentCell = dgv001LSR010F060.Rows(idx).Cells(0)
                ' Scrolls so that the found row is the top visible row, not merely somewhere in
                ' view.
                dgv001LSR010F060.FirstDisplayedScrollingRowIndex = idx
            End If

        Catch ex As Exception
            Throw
        Finally
            '後処理
            datRow = Nothing
        End Try

    End Sub

#Region "グリッドヘッダー置き換え"
    ''' <summary>
    ''' グリッドタイトル設定
    ''' </summary>
    ''' <param name="pRow"></param>
    ''' <remarks></remarks>
    Private Sub setGridHedder(ByVal pRow As DataRow)

        ' Runs once per current-cell change. Each optional column group is retitled only when its
        ' flgDisp flag is True. For groups read from the row, an empty or DBNull title falls back
        ' to fixed default text. Groups read from datLTM_FREEITEM are left alone when their title
        ' is empty.
        log(clsSysMst.logLevel.logDBG, "setGridHedder", "グリッドタイトルのセット START")

        Try
            With pRow

                ' The emptiness test looks at DIV1TITLE, but the header text comes from
                ' DIV1TITLE_RNM, with DIV1TITLE used only for the tooltip. If DIV1TITLE is filled
                ' but DIV1TITLE_RNM is empty, setStrHedder turns the header into an empty string.
                If flgDisp_Div1 = True Then
                    '区分１
                    If _
                    (IsDBNull(.Item("DIV1TITLE")) = True) _
                      OrElse _
                    (String.IsNullOrEmpty(.Item("DIV1TITLE").ToString) = True) Then

                        setGridTitle(CST_CLM_DIV1_CD, "区分１", CST_HEDDER_CD, "区分１", CST_HEDDER_CD)
                        setGridTitle(CST_CLM_DIV1_NM, "区分１", CST_HEDDER_NM, "区分１", CST_TOOL_NM)
                        setGridTitle(CST_CLM_DIV1_RNM, "区分１", "", "区分１", "")
                        setGridTitle(CST_CLM_DIV1_DSP, "区分１", "順", "区分１", CST_TOOL_DSP)

                    Else
                        ' Each group sets four columns: code, name, the column suffixed "", and
                        ' display order. Header = DIV1TITLE_RNM plus a suffix, tooltip = DIV1TITLE
                        ' plus a suffix. Example: DIV1TITLE_RNM "R" with "順" gives the header
                        ' "R順".
                        setGridTitle(CST_CLM_DIV1_CD, .Item("DIV1TITLE_RNM").ToString, CST_HEDDER_CD, .Item("DIV1TITLE").ToString, CST_HEDDER_CD)
                        setGridTitle(CST_CLM_DIV1_NM, .Item("DIV1TITLE_RNM").ToString, CST_HEDDER_NM, .Item("DIV1TITLE").ToString, CST_TOOL_NM)
                        setGridTitle(CST_CLM_DIV1_RNM, .Item("DIV1TITLE_RNM").ToString, "", .Item("DIV1TITLE").ToString, "")
                        setGridTitle(CST_CLM_DIV1_DSP, .Item("DIV1TITLE_RNM").ToString, "順", .Item("DIV1TITLE").ToString, CST_TOOL_DSP)
                    End If
                End If

                If flgDisp_Div2 = True Then
                    '区分２
                    If _
                       (IsDBNull(.Item("DIV2TITLE")) = True) _
                            OrElse _
                       (String.IsNullOrEmpty(.Item("DIV2TITLE").ToString) = True) Then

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

                If flgDisp_Date1 = True Then
                    '日付１
                    If _
                    (IsDBNull(.Item("DATE1TITLE")) = True) _
                      OrElse _
                    (String.IsNullOrEmpty(.Item("DATE1TITLE").ToString) = True) Then
                        ' Date columns add no suffix to either text, so the default header and
                        ' tooltip are just the fixed label.
                        setGridTitle(CST_CLM_DATE1, "日付１", "", "日付１", "")
                    Else
                        setGridTitle(CST_CLM_DATE1, .Item("DATE1TITLE_RNM").ToString, "", .Item("DATE1TITLE").ToString, "")
                    End If
                End If

                If flgDisp_Date2 = True Then
                    '日付２
                    If _
                    (IsDBNull(.Item("DATE2TITLE")) = True) _
                      OrElse _
                    (String.IsNullOrEmpty(.Item("DATE2TITLE").ToString) = True) Then
                        setGridTitle(CST_CLM_DATE2, "日付２", "", "日付２", "")
                    Else
                        setGridTitle(CST_CLM_DATE2, .Item("DATE2TITLE_RNM").ToString, "", .Item("DATE2TITLE").ToString, "")
                    End If
                End If

                ' When no title is stored, the management combo groups fall back to the CST_RTITLE
                ' and CST_TITLE constants instead of literal text.
                If flgDisp_MCmb1 = True Then
                    'コンボボックス１
                    If _
                    (IsDBNull(.Item("MNGITEMCMB1TITLE")) = True) _
                      OrElse _
                    (String.IsNullOrEmpty(.Item("MNGITEMCMB1TITLE").ToString) = True) Then

                        '管理項目コンボボックス１設定
                        setGridTitle(CST_CLM_MCMB1_CD, CST_RTITLE_MCMB1, CST_HEDDER_CD, CST_TITLE_MCMB1, CST_HEDDER_CD)
                        setGridTitle(CST_CLM_MCMB1_NM, CST_RTITLE_MCMB1, CST_HEDDER_NM, CST_TITLE_MCMB1, CST_TOOL_NM)
                        setGridTitle(CST_CLM_MCMB1_RNM, CST_RTITLE_MCMB1, "", CST_TITLE_MCMB1, "")
                        setGridTitle(CST_CLM_MCMB1_DSP, CST_RTITLE_MCMB1, "順", CST_TITLE_MCMB1, CST_TOOL_DSP)
                    Else

                        '管理項目コンボボックス１設定
                        setGridTitle(CST_CLM_MCMB1_CD, .Item("MNGITEMCMB1TITLE_RNM").ToString, CST_HEDDER_CD, .Item("MNGITEMCMB1TITLE").ToString, CST_HEDDER_CD)
                        setGridTitle(CST_CLM_MCMB1_NM, .Item("MNGITEMCMB1TITLE_RNM").ToString, CST_HEDDER_NM, .Item("MNGITEMCMB1TITLE").ToString, CST_TOOL_NM)
                        setGridTitle(CST_CLM_MCMB1_RNM, .Item("MNGITEMCMB1TITLE_RNM").ToString, "", .Item("MNGITEMCMB1TITLE").ToString, "")
                        setGridTitle(CST_CLM_MCMB1_DSP, .Item("MNGITEMCMB1TITLE_RNM").ToString, "順", .Item("MNGITEMCMB1TITLE").ToString, CST_TOOL_DSP)
                    End If
                End If

                If flgDisp_MCmb2 = True Then
                    'コンボボックス２
                    If _
                    (IsDBNull(.Item("MNGITEMCMB2TITLE")) = True) _
                      OrElse _
                    (String.IsNullOrEmpty(.Item("MNGITEMCMB2TITLE").ToString) = True) Then

                        '管理項目コンボボックス２設定
                        setGridTitle(CST_CLM_MCMB2_CD, CST_RTITLE_MCMB2, CST_HEDDER_CD, CST_TITLE_MCMB2, CST_HEDDER_CD)
                        setGridTitle(CST_CLM_MCMB2_NM, CST_RTITLE_MCMB2, CST_HEDDER_NM, CST_TITLE_MCMB2, CST_TOOL_NM)
                        setGridTitle(CST_CLM_MCMB2_RNM, CST_RTITLE_MCMB2, "", CST_TITLE_MCMB2, "")
                        setGridTitle(CST_CLM_MCMB2_DSP, CST_RTITLE_MCMB2, "順", CST_TITLE_MCMB2, CST_TOOL_DSP)

                    Else

                        '管理項目コンボボックス２設定
                        setGridTitle(CST_CLM_MCMB2_CD, .Item("MNGITEMCMB2TITLE_RNM").ToString, CST_HEDDER_CD, .Item("MNGITEMCMB2TITLE").ToString, CST_HEDDER_CD)
                        setGridTitle(CST_CLM_MCMB2_NM, .Item("MNGITEMCMB2TITLE_RNM").ToString, CST_HEDDER_NM, .Item("MNGITEMCMB2TITLE").ToString, CST_TOOL_NM)
                        setGridTitle(CST_CLM_MCMB2_RNM, .Item("MNGITEMCMB2TITLE_RNM").ToString, "", .Item("MNGITEMCMB2TITLE").ToString, "")
                        setGridTitle(CST_CLM_MCMB2_DSP, .Item("MNGITEMCMB2TITLE_RNM").ToString, "順", .Item("MNGITEMCMB2TITLE").ToString, CST_TOOL_DSP)
                    End If
                End If

                If flgDisp_MText1 = True Then
                    'テキスト１
                    If _
                    (IsDBNull(.Item("MNGITEMTEXT1TITLE")) = True) _
                      OrElse _
                    (String.IsNullOrEmpty(.Item("MNGITEMTEXT1TITLE").ToString) = True) Then

                        '管理項目テキスト１設定
                        setGridTitle(CST_CLM_MTEXT1, CST_RTITLE_MTXT1, "", CST_TITLE_MTXT1, "")
                    Else

                        '管理項目テキスト１設定
                        setGridTitle(CST_CLM_MTEXT1, .Item("MNGITEMTEXT1TITLE_RNM").ToString, "", .Item("MNGITEMTEXT1TITLE").ToString, "")
                    End If
                End If

                If flgDisp_MText2 = True Then
                    'テキスト２
                    If _
                    (IsDBNull(.Item("MNGITEMTEXT2TITLE")) = True) _
                      OrElse _
                    (String.IsNullOrEmpty(.Item("MNGITEMTEXT2TITLE").ToString) = True) Then

                        '管理項目テキスト２設定
                        setGridTitle(CST_CLM_MTEXT2, CST_RTITLE_MTXT2, "", CST_TITLE_MTXT2, "")
                    Else
                        '管理項目テキスト２設定
                        setGridTitle(CST_CLM_MTEXT2, .Item("MNGITEMTEXT2TITLE_RNM").ToString, "", .Item("MNGITEMTEXT2TITLE").ToString, "")
                    End If
                End If

                ' For checkbox groups the header comes from the MNGITEMCHK1TITLE1 field, not from
                ' a _RNM field. With no title, the header is a circled digit and the tooltip is
                ' the CST_TITLE_MCHK1 constant.
                If flgDisp_MChk1 = True Then
                    'チェックボックス１
                    If _
                    (IsDBNull(.Item("MNGITEMCHK1TITLE")) = True) _
                      OrElse _
                    (String.IsNullOrEmpty(.Item("MNGITEMCHK1TITLE").ToString) = True) Then

                        '管理項目チェック１設定
                        setGridTitle(CST_CLM_MCHK1, "①", "", CST_TITLE_MCHK1, "")
                    Else
                        '管理項目チェック１設定
                        setGridTitle(CST_CLM_MCHK1, .Item("MNGITEMCHK1TITLE1").ToString, "", .Item("MNGITEMCHK1TITLE").ToString, "")
                    End If
                End If

                If flgDisp_MChk2 = True Then
                    'チェックボックス２
                    If _
                    (IsDBNull(.Item("MNGITEMCHK2TITLE")) = True) _
                      OrElse _
                    (String.IsNullOrEmpty(.Item("MNGITEMCHK2TITLE").ToString) = True) Then
                        '管理項目チェック２設定
                        setGridTitle(CST_CLM_MCHK2, "②", "", CST_TITLE_MCHK2, "")
                    Else
                        '管理項目チェック２設定
                        setGridTitle(CST_CLM_MCHK2, .Item("MNGITEMCHK2TITLE1").ToString, "", .Item("MNGITEMCHK2TITLE").ToString, "")
                    End If
                End If

                If flgDisp_MChk3 = True Then
                    'チェックボックス３
                    If _
                    (IsDBNull(.Item("MNGITEMCHK3TITLE")) = True) _
                      OrElse _
                    (String.IsNullOrEmpty(.Item("MNGITEMCHK3TITLE").ToString) = True) Then
                        '管理項目チェック３設定
                        setGridTitle(CST_CLM_MCHK3, "③", "", CST_TITLE_MCHK3, "")
                    Else
                        '管理項目チェック３設定
                        setGridTitle(CST_CLM_MCHK3, .Item("MNGITEMCHK3TITLE1").ToString, "", .Item("MNGITEMCHK3TITLE").ToString, "")
                    End If
                End If
                If flgDisp_MChk4 = True Then
                    'チェックボックス４
                    If _
                    (IsDBNull(.Item("MNGITEMCHK4TITLE")) = True) _
                      OrElse _
                    (String.IsNullOrEmpty(.Item("MNGITEMCHK4TITLE").ToString) = True) Then
                        '管理項目チェック４設定
                        setGridTitle(CST_CLM_MCHK4, "④", "", CST_TITLE_MCHK4, "")
                    Else
                        '管理項目チェック４設定
                        setGridTitle(CST_CLM_MCHK4, .Item("MNGITEMCHK4TITLE1").ToString, "", .Item("MNGITEMCHK4TITLE").ToString, "")
                    End If
                End If

                If flgDisp_Byoreki = True Then
                    '病歴番号
                    If _
                    (IsDBNull(.Item("BYOREKITITLE")) = True) _
                      OrElse _
                    (String.IsNullOrEmpty(.Item("BYOREKITITLE").ToString) = True) Then
                        ' The default label here is the same fixed text for both the header and
                        ' the tooltip.
                        setGridTitle(CST_CLM_BYOREKI, "物番号", "", "物番号", "")
                    Else
                        setGridTitle(CST_CLM_BYOREKI, .Item("BYOREKITITLE_RNM").ToString, "", .Item("BYOREKITITLE").ToString, "")
                    End If
                End If

                If flgDisp_MText3 = True Then
                    'テキスト3
                    If _
                    (IsDBNull(.Item("MNGITEMTEXT3TITLE")) = True) _
                      OrElse _
                    (String.IsNullOrEmpty(.Item("MNGITEMTEXT3TITLE").ToString) = True) Then

                        '管理項目テキスト３設定
                        setGridTitle(CST_CLM_MTEXT3, CST_RTITLE_MTXT3, "", CST_TITLE_MTXT3, "")
                    Else

                        '管理項目テキスト３設定
                        setGridTitle(CST_CLM_MTEXT3, .Item("MNGITEMTEXT3TITLE_RNM").ToString, "", .Item("MNGITEMTEXT3TITLE").ToString, "")
                    End If
                End If

                'コンボ Box1
                If flgDisp_LCmb1 = True Then
                    ' The lending free-item titles come from datLTM_FREEITEM, not from the current
                    ' row, so they are the same for every row. When the name is empty, nothing is
                    ' set and the column keeps whatever header it already had.
                    If String.IsNullOrEmpty(datLTM_FREEITEM.LENDCMB1TITLE_NM) Then

                    Else
                        ' As with the row-based groups, the header uses the _RNM value and the
                        ' tooltip uses the _NM value, each with its suffix.
                        setGridTitle(CST_CLM_LCMB1_CD, datLTM_FREEITEM.LENDCMB1TITLE_RNM, CST_HEDDER_CD, datLTM_FREEITEM.LENDCMB1TITLE_NM, CST_HEDDER_CD)
                        setGridTitle(CST_CLM_LCMB1_NM, datLTM_FREEITEM.LENDCMB1TITLE_RNM, CST_HEDDER_NM, datLTM_FREEITEM.LENDCMB1TITLE_NM, CST_TOOL_NM)
                        setGridTitle(CST_CLM_LCMB1_RNM, datLTM_FREEITEM.LENDCMB1TITLE_RNM, "", datLTM_FREEITEM.LENDCMB1TITLE_NM, "")
                        setGridTitle(CST_CLM_LCMB1_DSP, datLTM_FREEITEM.LENDCMB1TITLE_RNM, "順", datLTM_FREEITEM.LENDCMB1TITLE_NM, CST_TOOL_DSP)
                    End If
                End If

                'コンボ Box2
                If flgDisp_LCmb2 = True Then
                    If String.IsNullOrEmpty(datLTM_FREEITEM.LENDCMB2TITLE_NM) Then

                    Else
                        setGridTitle(CST_CLM_LCMB2_CD, datLTM_FREEITEM.LENDCMB2TITLE_RNM, CST_HEDDER_CD, datLTM_FREEITEM.LENDCMB2TITLE_NM, CST_HEDDER_CD)
                        setGridTitle(CST_CLM_LCMB2_NM, datLTM_FREEITEM.LENDCMB2TITLE_RNM, CST_HEDDER_NM, datLTM_FREEITEM.LENDCMB2TITLE_NM, CST_TOOL_NM)
                        setGridTitle(CST_CLM_LCMB2_RNM, datLTM_FREEITEM.LENDCMB2TITLE_RNM, "", datLTM_FREEITEM.LENDCMB2TITLE_NM, "")
                        setGridTitle(CST_CLM_LCMB2_DSP, datLTM_FREEITEM.LENDCMB2TITLE_RNM, "順", datLTM_FREEITEM.LENDCMB2TITLE_NM, CST_TOOL_DSP)
                    End If
                End If

                'テキスト１
                If flgDisp_LText1 = True Then
                    If String.IsNullOrEmpty(datLTM_FREEITEM.LENDTEXT1TITLE_NM) Then

                    Else
                        setGridTitle(CST_CLM_LTEXT1, datLTM_FREEITEM.LENDTEXT1TITLE_RNM, "", datLTM_FREEITEM.LENDTEXT1TITLE_NM, "")
                    End If
                End If

                'テキスト２
                If flgDisp_LText2 = True Then
                    If String.IsNullOrEmpty(datLTM_FREEITEM.LENDTEXT2TITLE_NM) Then

                    Else
                        setGridTitle(CST_CLM_LTEXT2, datLTM_FREEITEM.LENDTEXT2TITLE_RNM, "", datLTM_FREEITEM.LENDTEXT2TITLE_NM, "")
                    End If
                End If

                'チェックボックス１
                If flgDisp_LChk1 = True Then
                    If String.IsNullOrEmpty(datLTM_FREEITEM.LENDCHK1TITLE_NM) Then

                    Else
                        setGridTitle(CST_CLM_LCHK1, datLTM_FREEITEM.LENDCHK1TITLE_RNM, "", datLTM_FREEITEM.LENDCHK1TITLE_NM, "")
                    End If
                End If

                'チェックボックス２
                If flgDisp_LChk2 = True Then
                    If String.IsNullOrEmpty(datLTM_FREEITEM.LENDCHK2TITLE_NM) Then

                    Else
                        setGridTitle(CST_CLM_LCHK2, datLTM_FREEITEM.LENDCHK2TITLE_RNM, "", datLTM_FREEITEM.LENDCHK2TITLE_NM, "")
                    End If
                End If
            End With

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 一覧項目のタイトル変更を行う
    ''' </summary>
    ''' <param name="pClm">列名</param>
    ''' <param name="pHedderText">ヘッダー文字</param>
    ''' <param name="pHedderHuka">ヘッダー付加文字</param>
    ''' <param name="pToolText">ツールチップ文字</param>
    ''' <param name="pToolHuka">ツールチップ付加文字</param>
    ''' <remarks>一覧項目のタイトル変更を行う</remarks>
    Private Sub setGridTitle(ByVal pClm As String, ByVal pHedderText As String, ByVal pHedderHuka As String, ByVal pToolText As String, ByVal pToolHuka As String)

        ' Looks the column up by Name, so pClm must be a column name, not a DataPropertyName.
        log(clsSysMst.logLevel.logDBG, "setGridTitle", "ヘッダータイトル明細セット START")

        Try
            ' The header and tooltip are built separately, so an empty header base blanks only the
            ' header, even when the tooltip base is filled.
            dgv001LSR010F060.Columns(pClm).HeaderText = setStrHedder(pHedderText, pHedderHuka)
            dgv001LSR010F060.Columns(pClm).ToolTipText = setStrHedder(pToolText, pToolHuka)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' タイトル変更
    ''' </summary>
    ''' <param name="pMoto"></param>
    ''' <param name="pHuka"></param>
    ''' <returns></returns>
    ''' <remarks>デフォルト時は、なしとする</remarks>
    Private Function setStrHedder(ByVal pMoto As String, ByVal pHuka As String) As String

        ' Appends the suffix only when a base text exists. Examples: ("区分１", "順") returns "区分１順",
        ' while ("", "順") returns "", so an empty title never shows a suffix on its own.
        log(clsSysMst.logLevel.logDBG, "setStrHedder", "タイトル文字セット START")
        Try
            If String.IsNullOrEmpty(pMoto) = True Then
                'タイトル名称がない場合は空文字
                setStrHedder = ""
            Else
                'タイトル名称設定する
                setStrHedder = String.Concat(pMoto, pHuka)
            End If
        Catch ex As Exception
            Throw
        End Try

    End Function

#End Region

#Region "一括チェック処理"
#Region "一覧にチェックがあるか確認"
    ''' <summary>
    ''' 一覧にチェックがあるか確認
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function chkListCheck() As Boolean
        log(clsSysMst.logLevel.logDBG, "chkListCheck", "一覧にチェックがあるか確認 START")
        Dim rowsList() As DataRow = Nothing
        Try
            ' Filters the bound DataTable with a RowFilter-style expression comparing SELECTED to
            ' the integer value of the Checked flag. The data source must be a DataTable itself;
            ' DirectCast throws for any other source, such as a DataView.
            rowsList = _
                DirectCast(dgv001LSR010F060.DataSource, DataTable).Select("SELECTED=" & CInt(XCM.clsConst.Enum_CheckBox_Flg.Checked))
            ' Returns True as soon as at least one row is ticked; an empty table or one with no
            ' ticked rows returns False.
            If rowsList.Length > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        Finally
            rowsList = Nothing
        End Try
    End Function
#End Region
#End Region

#End Region
#End Region

End Class

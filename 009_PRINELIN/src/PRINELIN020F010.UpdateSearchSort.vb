' Implements a form's return-reminder update, two searches that merge their results into the grid,
' and the grid's sort and column-visibility rules. Both searches load rows with getUrgedBack,
' reject a result larger than SEARCH_MAXCNT, merge the rest into pdtSelData with mergeDataTable,
' rebind the grid, then call sortDataTable, updDisplayCount and setControlStyle in that order.
' Sort order comes from three radio buttons (rdo022, rdo023, rdo024), which decide the prefix used
' by the per-column sort lists in cliGridSort, the SQL ORDER BY text and the DataView sort string.
' setUnVisibleColumns sets the pbByoreki_No, pbDiv1, pbDiv2, pbDate1 and pbDate2 flags, which
' chgDisplayColumns later reads.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports XCM
Imports XSP
Imports XCM.clsComFnc
Imports XCM.clsSysMst
Imports XCM.clsSysMst.logLevel
Imports XSP.clsGridSort
Imports XSP.clsGridSort.Enum_SortType

Partial Public Class PRINELIN020F010
    Inherits PRINELIN000F010

#Region "Enum,Const"

    'カスタムソート用

    '表示データを格納するテーブル

#Region "一覧のカラム名"

#End Region
#End Region

#Region "フィールド"


#End Region

#Region "初期表示"

#End Region

#Region "イベントプロシージャ"

#End Region

#Region "メソッド"

#Region "表示"

#Region "Update"

    ''' --------------------------------------------------
    ''' <summary>
    ''' 返却督促処理
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------
    Private Sub execUrgedBack()
        log(logLevel.logDBG, _
            "execUrgedBack", "返却督促処理実行")

        Try

            '入力チェック（業務）
            If chkUpdate() = False Then
                ' Leaving here is still inside the Try, so the Finally block sets the cursor back
                ' to Default even though it was never changed.
                Exit Sub
            End If

            '修正有無の確認
            If Me.confMsg("Q0005", New String() {"返却督促を実行", Nothing}) = MsgBoxResult.No Then
                Exit Sub
            End If

            ' datHenkyakuUpd is set to Nothing before each update run, so no value from an earlier
            ' run is carried into updURGEDBACK_DT.
            datHenkyakuUpd = Nothing
            ' The wait cursor is set only after the checks and the confirmation dialog. The
            ' Finally block restores it on every exit, including when an exception is thrown.
            Cursor = Cursors.WaitCursor

            '返却督促更新処理を行う
            If updURGEDBACK_DT() Then

                'グリッドコントロールの再描画（読込後のロック切替）
                setDisabledGrid()
                'コントロールのスタイル設定
                setControlStyle()

                '更新が成功した場合、更新成功メッセージを表示する
                showMsg("I0006", New String() {tpg002PRINELIN020F010.Text, Nothing})

            End If

        Catch ex As Exception
            ' Rethrowing with a bare Throw keeps the original stack trace. The Finally block still
            ' runs before the exception leaves this method.
            Throw
            '処理終了
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub
#End Region

    ''' --------------------------------------------------
    ''' <summary>
    ''' 未選択データテーブル行削除
    ''' </summary>
    ''' <param name="dt">対象データテーブル</param>
    ''' <returns>対象データテーブル</returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------
    Private Function delUnSelectRow(ByVal dt As DataTable) As DataTable
        log(logLevel.logDBG, _
            "delUnSelectRow", "未選択データテーブル行削除")

        Dim dtCopy As DataTable = Nothing
        Dim drSelected() As DataRow = Nothing
        Dim drUnSelected() As DataRow = Nothing
        Dim dr As DataRow
        Dim i As Integer

        Try
            dtCopy = New DataTable

            If dt IsNot Nothing Then
                ' Pending changes are committed first so every remaining row is Unchanged. Delete
                ' then only marks rows, and the final AcceptChanges removes them.
                dt.AcceptChanges()

                drUnSelected = dt.Select("SELECTED = " & clsConst.Enum_CheckBox_Flg.Non_Checked)
                ' Picks the cheaper way to drop unchecked rows. With 10 rows and 7 unchecked,
                ' CInt(10/2)=5 < 7, so the 3 checked rows are copied into a new table. With 5
                ' unchecked, 5 < 5 is false, so the 5 rows are deleted in place. CInt rounds half
                ' to even, so 7 rows gives CInt(3.5)=4.
                If CInt(dt.Rows.Count / 2) < drUnSelected.Length Then

                    drSelected = dt.Select("SELECTED = " & clsConst.Enum_CheckBox_Flg.Checked)
                    ' Clone copies only the schema and constraints, no rows. ImportRow then brings
                    ' each checked row across with its values.
                    dtCopy = dt.Clone

                    For Each dr In drSelected
                        dtCopy.ImportRow(dr)
                    Next

                    ' Pointing dt at the copy makes the check in Finally see dtCopy Is dt, so the
                    ' returned table is not disposed.
                    dt = dtCopy
                Else
                    ' Runs from the end to the start so removing rows never shifts the indexes
                    ' still to be visited.
                    For i = dt.Rows.Count - 1 To 0 Step -1
                        If dt.Rows(i)("SELECTED").ToString = CStr(clsConst.Enum_CheckBox_Flg.Non_Checked) Then
                            dt.Rows(i).Delete()
                        End If
                    Next
                End If

                ' Physically removes the rows marked Deleted above, so the returned table holds
                ' only checked rows.
                dt.AcceptChanges()
            End If

            ' Returns either the same instance trimmed in place or a new table. A Nothing input
            ' comes back as Nothing.
            Return dt
        Catch ex As Exception
            Throw
        Finally
            ' Disposes the empty table made at the start whenever it is not the one returned: on
            ' the in-place path and for a Nothing input.
            If dtCopy IsNot Nothing AndAlso dtCopy IsNot dt Then dtCopy.Dispose()
        End Try
    End Function

    ''' --------------------------------------------------
    ''' <summary>
    ''' 非表示列設定処理
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------
    Private Sub setUnVisibleColumns()
        log(logLevel.logDBG, _
            "setUnVisibleColumns", "非表示列設定処理")

        Dim dr As DataRow
        Try
            '初期値
            If pdtMngItem Is Nothing Then
                ' Without the item table, the flags and column visibility are left exactly as they
                ' were.
                Exit Sub
            End If

            ' A flag becomes True if any row has a non-null title for it. The loop never sets a
            ' flag back to False, so a flag stays True from an earlier call.
            For Each dr In pdtMngItem.Rows
                If dr("BYOREKITITLE") IsNot DBNull.Value Then
                    pbByoreki_No = True
                End If
                If dr("DIV1TITLE") IsNot DBNull.Value Then
                    pbDiv1 = True
                End If
                If dr("DIV2TITLE") IsNot DBNull.Value Then
                    pbDiv2 = True
                End If
                If dr("DATE1TITLE") IsNot DBNull.Value Then
                    pbDate1 = True
                End If
                If dr("DATE2TITLE") IsNot DBNull.Value Then
                    pbDate2 = True
                End If
            Next

            'それ以外は表示
            dgv035PRINELIN020F010.Columns(COL_BYOREKI_NO).Visible = pbByoreki_No
            ' The flags gathered above decide which optional columns are shown. chgDisplayColumns
            ' reads pbDate1 and pbDate2 again later.
            dgv035PRINELIN020F010.Columns(COL_DIV1_RNM).Visible = pbDiv1
            dgv035PRINELIN020F010.Columns(COL_DIV2_RNM).Visible = pbDiv2
            dgv035PRINELIN020F010.Columns(COL_DATE1_RNM).Visible = pbDate1
            dgv035PRINELIN020F010.Columns(COL_DATE2_RNM).Visible = pbDate2

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' --------------------------------------------------
    ''' <summary>
    ''' 検索処理（番号）
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------
    Private Sub srcUrgedBackNumer()
        log(logLevel.logDBG, _
            "srcUrgedBackNumer", "検索処理（番号）")

        Try

            '入力チェック（業務）
            If chkSearchNumber() = False Then
                Exit Sub
            End If

            ' When chkUpdated returns True, the existing rows are cleared but the table and its
            ' schema are kept, so the merge below fills an empty table.
            If pdtSelData IsNot Nothing Then
                If chkUpdated() Then
                    pdtSelData.Rows.Clear()
                End If
            End If

            Me.Cursor = Cursors.WaitCursor

            ' The Using block disposes the query result afterwards. This is safe because
            ' mergeDataTable either copies the table or copies each row's values into its own
            ' table.
            Using dt As DataTable = getUrgedBack(clsPRINELIN010F020.Enum_SelType.NormalSelect, PRINELIN020F010.ENUM_SearchType.NOSelect)

                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then

                    ' The limit applies to this query's row count, not the merged total. With
                    ' SEARCH_MAXCNT at 500, 501 rows show E0017 and nothing is merged. The Return
                    ' skips sorting and display refresh, but Finally still restores the cursor.
                    If dt.Rows.Count > CLng(clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.SEARCH_MAXCNT)) Then
                        Me.showMsg("E0017", New String() {"表示件数が" & CLng(clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.SEARCH_MAXCNT)) & "件を", "条件を見直し、再度検索してください。"})
                        msk015PRINELIN020F010.Focus()
                        msk015PRINELIN020F010.SelectAll()
                        Return

                    Else
                        '検索結果のマージ
                        pdtSelData = mergeDataTable(pdtSelData, dt)
                        dgv035PRINELIN020F010.DataSource = pdtSelData
                    End If

                Else
                    'データが無ければメッセージを表示する。
                    Me.showMsg("E0004")
                    'フォーカス
                    msk015PRINELIN020F010.Focus()

                    'テキスト選択
                    msk015PRINELIN020F010.SelectAll()
                    ' With no rows, the message is shown, input focus goes back to the number
                    ' field, and the grid is left unchanged.
                    Return
                End If

            End Using

            'ソート処理
            sortDataTable()

            ' Runs only after a successful merge, so the count reflects the newly bound
            ' pdtSelData.
            updDisplayCount()

            'コントロールのスタイル設定
            setControlStyle()

            ' After a successful search the number field is cleared for the next entry. The caret
            ' goes to position 0 in Stuffing_mode and to position 1 otherwise.
            If msk015PRINELIN020F010.MaskMode = BT_Mask.Enm_MaskMode.Stuffing_mode Then
                '前ゼロモードの場合の表示
                msk015PRINELIN020F010.Text = ""
                msk015PRINELIN020F010.Focus()
                msk015PRINELIN020F010.Select(0, 0)
            Else
                msk015PRINELIN020F010.Text = ""
                msk015PRINELIN020F010.Focus()

                msk015PRINELIN020F010.Select(1, 0)
            End If

        Catch ex As Exception
            Throw

        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' --------------------------------------------------
    ''' <summary>
    ''' ソート配列設定処理
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------
    Private Sub setGridSortCriteria()
        log(logLevel.logDBG, _
            "setGridSortCriteria", "ソート配列設定処理")

        ' Each cliGridSort key is a grid column. Its value is a fresh list of
        ' DictionaryEntry(column, direction) built as the radio-button prefix, then the column's
        ' own key, then the common tail. For DIV1_RNM with rdo024 checked the list is
        ' MIL_DSPORDER, LCT_CD, DIV1_CD, PATIENT_NO, MNGITEM_CD, SERIAL_NO DESC.
        Dim al As ArrayList

        Try
            'ソート列の定義
            cliGridSort.Clear()

            'コード項目

            al = setGridSortCriteriaURGED()
            ' PATIENT_NO adds no key of its own because the common tail already starts with
            ' PATIENT_NO.
            al = setGridSortCriteriaCommon(al)
            cliGridSort.Add("PATIENT_NO", al)

            ' setGridSortCriteriaURGED is called again for every key so that each entry owns a
            ' separate list. Reusing one list would let later Add calls change earlier entries.
            al = setGridSortCriteriaURGED()
            al.Add(New DictionaryEntry("MNGITEM_CD", Enum_SortType.ASC))
            al.Add(New DictionaryEntry("PATIENT_NO", Enum_SortType.ASC))
            al.Add(New DictionaryEntry("SERIAL_NO", Enum_SortType.DESC))
            ' MNGITEM_RNM does not use the common tail. It orders by MNGITEM_CD before PATIENT_NO
            ' and ends with SERIAL_NO descending.
            cliGridSort.Add("MNGITEM_RNM", al)

            'コード項目

            al = setGridSortCriteriaURGED()
            al.Add(New DictionaryEntry("BYOREKI_NO", Enum_SortType.ASC))
            al = setGridSortCriteriaCommon(al)
            cliGridSort.Add("BYOREKI_NO", al)

            'コード項目

            al = setGridSortCriteriaURGED()
            al.Add(New DictionaryEntry("PATIENT_NM", Enum_SortType.ASC))

            al = setGridSortCriteriaCommon(al)
            cliGridSort.Add("PATIENT_NM", al)

            'コード項目
            al = setGridSortCriteriaURGED()
            al.Add(New DictionaryEntry("DIV1_CD", Enum_SortType.ASC))
            al = setGridSortCriteriaCommon(al)
            cliGridSort.Add("DIV1_RNM", al)

            'コード項目
            al = setGridSortCriteriaURGED()
            al.Add(New DictionaryEntry("DIV2_CD", Enum_SortType.ASC))
            al = setGridSortCriteriaCommon(al)
            cliGridSort.Add("DIV2_RNM", al)

            'コード項目
            al = setGridSortCriteriaURGED()
            al.Add(New DictionaryEntry("DATE1", Enum_SortType.ASC))
            al = setGridSortCriteriaCommon(al)
            cliGridSort.Add("DATE1", al)

            'コード項目
            al = setGridSortCriteriaURGED()
            al.Add(New DictionaryEntry("DATE2", Enum_SortType.ASC))
            al = setGridSortCriteriaCommon(al)
            cliGridSort.Add("DATE2", al)


            'コード項目
            al = setGridSortCriteriaURGED()
            al.Add(New DictionaryEntry("ISSUE_DT", Enum_SortType.ASC))
            al = setGridSortCriteriaCommon(al)
            cliGridSort.Add("ISSUE_DT", al)

            'コード項目
            al = setGridSortCriteriaURGED()
            al.Add(New DictionaryEntry("LENDAIM_CD", Enum_SortType.ASC))
            al = setGridSortCriteriaCommon(al)
            cliGridSort.Add("LENDAIM_RNM", al)

            'コード項目
            al = setGridSortCriteriaURGED()
            al.Add(New DictionaryEntry("LCT_CD", Enum_SortType.ASC))
            al = setGridSortCriteriaCommon(al)
            cliGridSort.Add("LCT_NM", al)

            'コード項目
            al = setGridSortCriteriaURGED()
            al.Add(New DictionaryEntry("STAFFDIV_CD", Enum_SortType.ASC))
            al = setGridSortCriteriaCommon(al)
            cliGridSort.Add("STAFFDIV_RNM", al)

            '職員区分による既定のソート順
            al = setGridSortCriteriaURGED()
            ' With rdo023 checked, the prefix already contains BORROWER_CD, so it is added here
            ' only for the other two orders.
            If rdo023PRINELIN020F010.Checked = False Then
                '職員
                al.Add(New DictionaryEntry("BORROWER_CD", Enum_SortType.ASC))
            End If
            al = setGridSortCriteriaCommon(al)
            cliGridSort.Add("BORROWER_NM", al)


            'コード項目
            al = setGridSortCriteriaURGED()
            al.Add(New DictionaryEntry("EXPECTBACK_DT", Enum_SortType.ASC))
            al = setGridSortCriteriaCommon(al)
            cliGridSort.Add("EXPECTBACK_DT", al)

            'コード項目
            al = setGridSortCriteriaURGED()
            al.Add(New DictionaryEntry("URGEDBACK_DT", Enum_SortType.ASC))
            al = setGridSortCriteriaCommon(al)
            cliGridSort.Add("URGEDBACK_DT", al)

            'コード項目
            al = setGridSortCriteriaURGED()
            al.Add(New DictionaryEntry("MNGSTATUS_CD", Enum_SortType.ASC))
            al = setGridSortCriteriaCommon(al)
            cliGridSort.Add("MNGSTATUS_RNM", al)

            'コード項目
            al = setGridSortCriteriaURGED()
            al.Add(New DictionaryEntry("PASTDAY", Enum_SortType.ASC))
            al = setGridSortCriteriaCommon(al)
            cliGridSort.Add("PASTDAY", al)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' --------------------------------------------------
    ''' <summary>
    ''' ソート配列設定処理（共通）
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------
    Private Function setGridSortCriteriaCommon(ByVal ar As ArrayList) As ArrayList
        log(logLevel.logDBG, _
            "setGridSortCriteriaCommon", "ソート配列設定処理（共通）")

        Try
            ' Appends to the caller's list and returns that same instance, so the tail always
            ' comes after whatever the caller added.
            ar.Add(New DictionaryEntry("PATIENT_NO", Enum_SortType.ASC))
            ar.Add(New DictionaryEntry("MNGITEM_CD", Enum_SortType.ASC))
            ar.Add(New DictionaryEntry("SERIAL_NO", Enum_SortType.DESC))

            Return ar
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' --------------------------------------------------
    ''' <summary>
    ''' ソート配列設定処理（督促先）
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------
    Private Function setGridSortCriteriaURGED() As ArrayList
        log(logLevel.logDBG, _
            "setGridSortCriteriaURGED", "ソート配列設定処理（督促先）")

        Dim al As ArrayList = Nothing

        Try
            al = New ArrayList

            ' The checks run in order and only the first checked button applies. If none of the
            ' three is checked, an empty list is returned and sorting falls back to the column key
            ' plus the common tail.
            If rdo022PRINELIN020F010.Checked = True Then
                '施設名順の場合
                al.Add(New DictionaryEntry("STD_DSPORDER", Enum_SortType.ASC))
                al.Add(New DictionaryEntry("STAFFDIV_CD", Enum_SortType.ASC))

            ElseIf rdo023PRINELIN020F010.Checked = True Then
                '職員名順の場合
                'あ行、か行、といったソートになっていたため職員名の先頭の文字列を取得し
                'カナ名の先頭文字列を取得して、ソートする
                al.Add(New DictionaryEntry("BORROWER_NM_SORT", Enum_SortType.ASC))
                al.Add(New DictionaryEntry("STF_DSPORDER", Enum_SortType.ASC))
                al.Add(New DictionaryEntry("BORROWER_CD", Enum_SortType.ASC))

                '職員名が同じ場合、施設名順のソートも行う(外部職員の場合)
                al.Add(New DictionaryEntry("STD_DSPORDER", Enum_SortType.ASC))
                al.Add(New DictionaryEntry("STAFFDIV_CD", Enum_SortType.ASC))

            ElseIf rdo024PRINELIN020F010.Checked = True Then
                '部署名順の場合
                al.Add(New DictionaryEntry("MIL_DSPORDER", Enum_SortType.ASC))
                al.Add(New DictionaryEntry("LCT_CD", Enum_SortType.ASC))
            End If
            Return al
        Catch ex As Exception
            Throw

        Finally
            ' Setting al to Nothing here does not affect the caller, because the return value was
            ' already taken when Return ran.
            al = Nothing
        End Try
    End Function

    ''' --------------------------------------------------
    ''' <summary>
    ''' 一覧ソート処理
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------
    Private Sub sortDataTable()

        log(logLevel.logDBG, _
                "sortDataTable", "一覧ソート処理")

        Try

            ' DataSource must be a DataTable, or DirectCast throws. Only the DefaultView order
            ' changes; the row order in the table itself stays as it is.
            If Not dgv035PRINELIN020F010.DataSource Is Nothing Then
                DirectCast(dgv035PRINELIN020F010.DataSource, DataTable).DefaultView.Sort() = getDataTableOrderString()
            End If

            ' Runs even when nothing is bound, so the grid's lock state is reapplied after every
            ' sort request.
            setDisabledGrid()

        Catch ex As Exception
            Throw

        End Try
    End Sub

    ''' --------------------------------------------------
    ''' <summary>
    ''' 一覧ソート文字列取得(SQL)
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------
    Private Function getSqlOrderString() As String
        log(logLevel.logDBG, _
                "getSqlOrderString", "一覧ソート文字列取得(SQL)")

        Dim strSql As String = ""

        Try

            ' Uses the same radio-button order as setGridSortCriteriaURGED, with some columns
            ' qualified by the LI and STD aliases of the query. With rdo022 the result is "
            ' STD_DSPORDER, STD.STAFFDIV_CD, LI.MNGITEM_CD, LI.SERIAL_NO DESC, LI.PATIENT_NO".
            If rdo022PRINELIN020F010.Checked = True Then
                '施設名順の場合
                strSql &= " STD_DSPORDER, STD.STAFFDIV_CD,"

            ElseIf rdo023PRINELIN020F010.Checked = True Then
                '職員名順の場合
                'あ行、か行、といったソートになっていたため職員名の先頭の文字列を取得し
                'カナ名の先頭文字列を取得して、ソートする
                strSql &= " BORROWER_NM_SORT, STF_DSPORDER, LI.BORROWER_CD, STD_DSPORDER, STAFFDIV_CD,"

            ElseIf rdo024PRINELIN020F010.Checked = True Then
                '部署名順の場合
                strSql &= " MIL_DSPORDER, LI.LCT_CD,"
            End If

            ' The tail is always appended. If no radio button is checked, the string is just
            ' MNGITEM_CD, SERIAL_NO DESC and PATIENT_NO.
            strSql &= " LI.MNGITEM_CD, LI.SERIAL_NO DESC, LI.PATIENT_NO"

        Catch ex As Exception
            Throw
        End Try

        Return strSql
    End Function

    ''' <summary>
    ''' Builds the same order as getSqlOrderString but with bare column names, because DataView.Sort
    ''' only accepts the table's own column names. With rdo024 the result is " MIL_DSPORDER, LCT_CD,
    ''' MNGITEM_CD, SERIAL_NO DESC, PATIENT_NO". Each named column must exist in the bound table, or
    ''' setting Sort throws.
    ''' </summary>
    Private Function getDataTableOrderString() As String
        log(logLevel.logDBG, _
                "getDataTableOrderString", "一覧ソート文字列取得(DataTable)")

        Dim strSql As String = ""

        Try

            If rdo022PRINELIN020F010.Checked = True Then
                '施設名順の場合
                strSql &= " STD_DSPORDER, STAFFDIV_CD,"

            ElseIf rdo023PRINELIN020F010.Checked = True Then
                '職員名順の場合
                'あ行、か行、といったソートになっていたため職員名の先頭の文字列を取得し
                'カナ名の先頭文字列を取得して、ソートする
                strSql &= " BORROWER_NM_SORT, STF_DSPORDER, BORROWER_CD, STD_DSPORDER, STAFFDIV_CD,"

            ElseIf rdo024PRINELIN020F010.Checked = True Then
                '部署名順の場合
                strSql &= " MIL_DSPORDER, LCT_CD,"
            End If

            strSql &= " MNGITEM_CD, SERIAL_NO DESC, PATIENT_NO"

        Catch ex As Exception
            Throw
        End Try

        Return strSql

    End Function

    ''' <summary>
    ''' グリッドカラム数表示切替
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub chgDisplayColumns()
        log(logDBG, _
            "chgDisplayColumns", "グリッドカラム数表示切替")

        Try

            ' With rdo058 checked, the c20035 and c21035 columns are shown only if pbDate1 or
            ' pbDate2 is set. A False flag leaves that column's visibility unchanged. With rdo058
            ' unchecked, both are always hidden.
            If rdo058PRINELIN020F010.Checked = True Then

                If pbDate1 Then
                    dgv035PRINELIN020F010.Columns(c20035PRINELIN020F010.Name).Visible = True
                End If
                If pbDate2 Then
                    dgv035PRINELIN020F010.Columns(c21035PRINELIN020F010.Name).Visible = True
                End If
            Else
                dgv035PRINELIN020F010.Columns(c20035PRINELIN020F010.Name).Visible = False
                dgv035PRINELIN020F010.Columns(c21035PRINELIN020F010.Name).Visible = False
            End If

            ' Every column named in DisplayChangeCtl follows rdo058 directly, with no flag check.
            For Each ctl As String In DisplayChangeCtl
                If rdo058PRINELIN020F010.Checked = True Then
                    dgv035PRINELIN020F010.Columns(ctl).Visible = True
                Else
                    dgv035PRINELIN020F010.Columns(ctl).Visible = False
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' --------------------------------------------------
    ''' <summary>
    ''' データテーブルを重複分を除きマージ
    ''' </summary>
    ''' <param name="dtTo">マージ先テーブル</param>
    ''' <param name="dtFrom">マージ元テーブル</param>
    ''' <returns>マージ後のテーブル</returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------
    Private Function mergeDataTable(ByVal dtTo As DataTable, _
                                    ByVal dtFrom As DataTable) As DataTable
        log(logLevel.logDBG, _
        "mergeDataTable", "データテーブルを重複分を除きマージ")

        Dim dtMerge As DataTable = Nothing
        Dim dr As DataRow
        Dim i As Integer
        Dim key() As Object

        Try
            dtMerge = New DataTable

            ' With no existing table, the result is a copy of the new one, so the caller never
            ' holds the search result it is about to dispose.
            If dtTo Is Nothing Then
                dtMerge = dtFrom.Copy
            Else
                'コピーする
                dtMerge = dtTo.Copy

                '引数
                If Not dtFrom Is Nothing Then

                    '逆順でチェック
                    For i = dtFrom.Rows.Count - 1 To 0 Step -1

                        '主キー(手動で行う）
                        key = New Object() { _
                             dtFrom.Rows(i)("PATIENT_NO") _
                             , dtFrom.Rows(i)("MNGITEM_CD") _
                             , dtFrom.Rows(i)("SERIAL_NO") _
                             , dtFrom.Rows(i)("LENDSERIAL_NO") _
                            }

                        '既にマージ先に存在しなければ
                        If dtTo.Rows.Find(key) Is Nothing Then
                            '行作成
                            dr = dtMerge.NewRow
                            ' Copying by ItemArray assumes both tables have the same column order.
                            dr.ItemArray = dtFrom.Rows(i).ItemArray
                            dtMerge.Rows.InsertAt(dr, 0)
                        End If

                    Next
                End If
            End If

        Catch ex As Exception
            Throw
        End Try

        ' Returns a new table. Callers assign it to pdtSelData and rebind the grid.
        Return dtMerge

    End Function

    ''' <summary>
    ''' 検索項目表示切替
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setVisibleSearchItem()
        log(logDBG, _
            "setVisibleSearchItem", "検索項目表示切替")

        Try
            '領収番号
            setMaskMode_Receipt()


        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' --------------------------------------------------
    ''' <summary>
    ''' 検索処理より検索表示
    ''' </summary>
    ''' <remarks></remarks>
    ''' --------------------------------------------------
    Private Sub getUrgedBackFromSearch()
        log(logLevel.logDBG, _
            "getUrgedBackFromSearch", "検索処理より検索表示")

        Try

            Me.Cursor = Cursors.WaitCursor
            ' DoEvents lets the form repaint the wait cursor before the query blocks the UI
            ' thread.
            System.Windows.Forms.Application.DoEvents()

            Using dt As DataTable = getUrgedBack(clsPRINELIN010F020.Enum_SelType.NormalSelect, PRINELIN020F010.ENUM_SearchType.FromSearch)


                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    If dt.Rows.Count > CLng(clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.SEARCH_MAXCNT)) Then
                        Me.showMsg("E0017", New String() {"表示件数が" & CLng(clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.SEARCH_MAXCNT)) & "件を", "条件を見直し、再度検索してください。"})
                        ' When the row limit is exceeded, this search path closes the whole form
                        ' rather than returning focus. Finally still resets the cursor.
                        Me.Close()
                        Return

                    Else
                        '検索結果のマージ
                        pdtSelData = mergeDataTable(pdtSelData, dt)
                        dgv035PRINELIN020F010.DataSource = pdtSelData
                    End If

                Else

                    'データが無ければメッセージを表示する。
                    Me.showMsg("E0004")
                    ' Select Case True takes the first checked box, so chk005 wins over chk007. If
                    ' neither is checked, focus is not moved.
                    Select Case True
                        Case chk005PRINELIN020F010.Checked
                            nud006PRINELIN020F010.Focus()
                            nud006PRINELIN020F010.Select()
                        Case chk007PRINELIN020F010.Checked
                            dte008PRINELIN020F010.Focus()
                    End Select

                End If

            End Using

            'ソート処理
            sortDataTable()

            ' Unlike the number search, this path does not return when there are no rows, so the
            ' sort, count and style refresh still run on the current grid.
            updDisplayCount()

            'コントロールのスタイル設定
            setControlStyle()

        Catch ex As Exception
            Throw

        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub
#End Region

#End Region

End Class

Imports XCM
Imports XSP
''' <summary>
''' メンテナンス起動処置・画面初期値設定
''' </summary>
''' <remarks></remarks>
Public Class MAX060F010
    Inherits MAX000F010

#Region "テーブル定数"
    ''' <summary>
    ''' Table code under which the search conditions are grouped; SelData hands it to
    ''' cliSearch.setDbParamDa and GetSQL to getSqlWhere, so the WHERE text and its parameter values
    ''' come from the same set of conditions.
    ''' </summary>
    Private Const CST_TABLECD_MTI_MED_COST_DETAILS As String = "MTI_MED_COST_DETAILS"                       '医療費明細

#End Region

#Region "フィールド定数"
    ''' <summary>
    ''' Column names tied by clsScInpCommon to the four range conditions; each carries its table
    ''' prefix, and the search query also joins XTI_BASICINFO, which has its own PATIENT_NO column.
    ''' </summary>
    Private Const CST_DATA_CAPTURE_DT As String = "MTI_MED_COST_DETAILS.DATA_CAPTURE_DT"                 'データ取込日
    Private Const CST_MED_COST_DATE As String = "MTI_MED_COST_DETAILS.MED_COST_DATE"                     '日付
    Private Const CST_PATIENT_NO As String = "MTI_MED_COST_DETAILS.PATIENT_NO"                           '患者番号
    Private Const CST_MNG_NO As String = "MTI_MED_COST_DETAILS.MNG_NO"                                   '管理番号
#End Region

#Region "列挙体"
    ''' <summary>
    ''' SQL種別ID
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum Enum_SQLID

        '---------------------------------------------------------------
        'SQL(MAX060F010)
        'INNER JOIN(MTI_MED_COST_DETAILS, XTI_BASICINFO, MTM_DEPT)

        SQLID_SEL = 1                       '検索処理
        '---------------------------------------------------------------
        'SQL(削除用)

        SQLID_DEL = 2                       '削除処理
        '---------------------------------------------------------------
    End Enum

    ''' <summary>
    ''' SQL副種別Flag
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum Enum_SQLSUBID

        ''' <summary>
        ''' Second-level selectors for GetSQL under PRCID_DEL, used by DelData's steps in roughly
        ''' ascending order: 1 zeroes ticked rows, 2 to 7 build and prune the work copy, 8 to 13
        ''' rebuild MTI_MED_COST, 14 to 19 recompute totals on MTI_HSP and MTI_CH, and 20 and 21
        ''' clean up.
        ''' </summary>
        SQLSUBID_DETAIL_CLR = 1                 '医療費明細の医療費データをクリア(MTI_MED_COST_DETAILS)
        ''' <summary>
        ''' Copies every detail row of one patient, ticked or not, so that patient's aggregates can
        ''' be rebuilt from scratch rather than adjusted.
        ''' </summary>
        SQLSUBID_DETAIL_CPY_WORK = 2            '医療費明細をワークにコピー（患者単位）(MTW_MED_COST_INFO/MTI_MED_COST_DETAILS)

        ''' <summary>
        ''' 3 and 4 are alternatives chosen by strENV0012; only one of them runs for a patient.
        ''' </summary>
        SQLSUBID_GET_MTI_HSP = 3                '病床情報を抽出(MTI_HSP)
        SQLSUBID_GET_MTI_CH = 4                 '外泊情報を抽出(MTI_CH)

        SQLSUBID_GET_MTW_MED_COST_INFO = 5      'ワーク医療費を抽出(MTW_MED_COST_INFO)
        ''' <summary>
        ''' Marks a work row as linked; 7 then deletes every work row of this host still unmarked.
        ''' </summary>
        SQLSUBID_UPD_MTW_MED_COST_INFO = 6      'ワーク医療費の入院歴・外泊番号更新(MTW_MED_COST_INFO)
        SQLSUBID_DEL_MTW_MED_COST_INFO_NOREL = 7    '対象外のワーク医療費を削除(MTW_MED_COST_INFO/MTI_MED_COST)

        ''' <summary>
        ''' 8 always runs; 9 runs only in settings 0, 3 and 4, where the rebuild also writes one row
        ''' per leave period.
        ''' </summary>
        SQLSUBID_DEL_MTI_MED_COST_PRE_HSP = 8   '医療費情報を削除（準備）(MTI_MED_COST/MTW_MED_COST_INFO)：外泊関連付け前（外泊なし）
        SQLSUBID_DEL_MTI_MED_COST_PRE_CH = 9    '医療費情報を削除（準備）(MTI_MED_COST/MTW_MED_COST_INFO)：外泊関連付け前（外泊あり）

        ''' <summary>
        ''' 10 writes one summed row per patient, history number and leave number from the work
        ''' table; 11, in settings 0, 3 and 4 only, then writes the admission-level row with leave
        ''' number 0.
        ''' </summary>
        SQLSUBID_INS_MTI_MED_COST_HSP = 10        '医療費情報を作成(MTI_MED_COST/MTW_MED_COST_INFO)：外泊外
        SQLSUBID_INS_MTI_MED_COST_CH = 11         '医療費情報を作成(MTI_MED_COST/MTW_MED_COST_INFO)：外泊なし

        ''' <summary>
        ''' 12 and 13 remove rebuilt rows whose 45 cost columns are all zero, for admission-level
        ''' and for leave-level keys respectively.
        ''' </summary>
        SQLSUBID_DEL_MTI_MED_COST_ZERO_HSP = 12   '対象外月の医療費レコードを削除(MTI_MED_COST/MTW_MED_COST_INFO)：外泊外
        SQLSUBID_DEL_MTI_MED_COST_ZERO_CH = 13    '対象外月の医療費レコードを削除(MTI_MED_COST/MTW_MED_COST_INFO)：外泊なし

        ''' <summary>
        ''' 14 is run by GetSubSQL, not by DelData, to pick the items whose columns 15 and 16 add
        ''' into COST.
        ''' </summary>
        SQLSUBID_GET_MTM_MED_COST_ITM = 14        '診療項目を取得(MTM_MED_COST_ITM)
        SQLSUBID_SEL_MTI_HSP_COST = 15            '病床情報の医療費データを取得(MTI_MED_COST/MTI_HSP)
        SQLSUBID_SEL_MTI_CH_COST = 16             '外泊情報の医療費データを取得(MTI_MED_COST/MTI_CH)

        SQLSUBID_UPD_MTI_HSP_COST = 17            '病床情報の医療費データを更新(MTI_HSP)
        SQLSUBID_UPD_MTI_CH_COST = 18             '外泊情報の医療費データを更新(MTI_CH)

        ''' <summary>
        ''' Runs after 18 in settings 0, 3 and 4, rolling the leave totals up into MTI_HSP.
        ''' </summary>
        SQLSUBID_UPD_MIT_HSP_COST_FR_CH = 19      '外泊がある場合の病床情報の医療費データを更新(MTI_HSP/MTI_CH)

        ''' <summary>
        ''' 20 runs once after every patient is processed; 21 runs once per ticked row.
        ''' </summary>
        SQLSUBID_DEL_WRK = 20                     'ワークテーブル削除(MTW_MED_COST_INFO)
        SQLSUBID_DEL_DETAIL = 21                  '指定された医療費明細削除(MTI_MED_COST_DETAILS)

    End Enum

    ''' <summary>
    ''' データグリッド列区分
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum Enum_GRIDCOLUMN
        ''' <summary>
        ''' Column positions in dgv030MAX060F010 that the delete code reads by index;
        ''' AutoGenerateColumns is off, so these must match the order of the grid's own columns.
        ''' Index 2 is not read by this code.
        ''' </summary>
        COLUMN_CHECK = 0
        COLUMN_PATIENT_NO = 1
        ''' <summary>
        ''' The cost date cell is read through CStr and bound to a DATE parameter in both
        ''' ClearDetailData and DelDetail, so both statements receive the same text for a row.
        ''' </summary>
        COLUMN_MED_COST_DATE = 3
        COLUMN_MED_SERIAL_NO = 4
    End Enum

    ''' <summary>
    ''' 処理ID
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum Enum_PRCID
        ''' <summary>
        ''' Passed to GetSQL as prcId: 1 builds the grid search query, 2 selects among the
        ''' Enum_SQLSUBID statements by subFlg.
        ''' </summary>
        PRCID_SEL = 1               '検索
        PRCID_DEL = 2               '削除
    End Enum
#End Region

#Region "クラス変数宣言"
    ''' <summary>
    ''' Used only at load, to size the grid's height.
    ''' </summary>
    Private cliGridStyle As clsGridStyle
    ''' <summary>
    ''' Sort helper reset on each header click so it holds a single ascending key.
    ''' </summary>
    Private cliGridSort As clsGridSort
    ''' <summary>
    ''' Holds the range conditions registered at load; getSearch captures the control values into
    ''' it, and both GetSQL's WHERE text and SelData's parameter values are read from it, so it must
    ''' be filled before any search query runs.
    ''' </summary>
    Protected cliSearch As XSP.clsSearch

    ''' <summary>
    ''' Setting ENV0012 held as text, read at load and cleared at close; DetailRelationship,
    ''' DelMedCostPre, CalcMedCost and UpdateMedCost compare it with numbers. 1 or 2 links details
    ''' to admissions, 0, 3 or 4 to leave periods; any other value links nothing, so
    ''' DelDetailDataNoRel discards every work row and no aggregates or totals are written.
    ''' </summary>
    Private strENV0012 As String                                ' ■ 回復期病棟管理

#End Region


#Region "クラス定数宣言"

    '検索項目
    Private ReadOnly clsScInpCommon() As datSearchInput = {
        New datSearchInput("chk003MAX060F010", CST_TABLECD_MTI_MED_COST_DETAILS, CST_DATA_CAPTURE_DT, clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE, {New datSearchInput.clsLinkControls("dte004MAX060F010", clsSearch.ENUM_SQL_CTYPE.SQL_START, clsDB.Enum_dbType.DATE), New datSearchInput.clsLinkControls("dte006MAX060F010", clsSearch.ENUM_SQL_CTYPE.SQL_END, clsDB.Enum_dbType.DATE)}),
        New datSearchInput("chk007MAX060F010", CST_TABLECD_MTI_MED_COST_DETAILS, CST_MED_COST_DATE, clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE, {New datSearchInput.clsLinkControls("dte008MAX060F010", clsSearch.ENUM_SQL_CTYPE.SQL_START, clsDB.Enum_dbType.DATE), New datSearchInput.clsLinkControls("dte010MAX060F010", clsSearch.ENUM_SQL_CTYPE.SQL_END, clsDB.Enum_dbType.DATE)}),
        New datSearchInput("chk011MAX060F010", CST_TABLECD_MTI_MED_COST_DETAILS, CST_PATIENT_NO, clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE, {New datSearchInput.clsLinkControls("msk012MAX060F010", clsSearch.ENUM_SQL_CTYPE.SQL_START, clsDB.Enum_dbType.STRING), New datSearchInput.clsLinkControls("msk014MAX060F010", clsSearch.ENUM_SQL_CTYPE.SQL_END, clsDB.Enum_dbType.STRING)}),
        New datSearchInput("chk015MAX060F010", CST_TABLECD_MTI_MED_COST_DETAILS, CST_MNG_NO, clsSearch.ENUM_SEARCH_TYPE.SEARCH_RANGE, {New datSearchInput.clsLinkControls("num016MAX060F010", clsSearch.ENUM_SQL_CTYPE.SQL_START, clsDB.Enum_dbType.INTEGER), New datSearchInput.clsLinkControls("num018MAX060F010", clsSearch.ENUM_SQL_CTYPE.SQL_END, clsDB.Enum_dbType.INTEGER)})
    }

#End Region

#Region "画面初期処理"
    ''' <summary>
    ''' Runs once as the form loads: creates the sort and search helpers, registers the four range
    ''' conditions, reads ENV0012 and prepares an empty grid. Any exception is reported through
    ''' ErrorProc and then CancelProc is called.
    ''' </summary>
    Private Sub MAX060F010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        log(clsSysMst.logLevel.logNML, "MAX060F010_Load", "医療費明細情報削除画面＿初期設定 Start")

        Try
            cliGridSort = New clsGridSort
            cliSearch = New clsSearch
            ' Registers clsScInpCommon: each entry ties one checkbox to a From control, a To
            ' control and one column of MTI_MED_COST_DETAILS, searched as a range with the given
            ' data type.
            cliSearch.addContorl(Me.clsScInpCommon)
            ' Read only here, so a change to ENV0012 while the form is open is not seen until the
            ' form is loaded again.
            strENV0012 = clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.ENV0012)

            cliGridStyle = New clsGridStyle
            '画面ロードイベント
            cliGridStyle.setGridHeight(Me.dgv030MAX060F010)

            ' Off so the grid shows only its own columns when SelData's table is bound, keeping
            ' the positions in Enum_GRIDCOLUMN valid.
            dgv030MAX060F010.AutoGenerateColumns = False
            ' Starts unbound; DataGridCheck and DataGridCheckCounter do nothing until a search
            ' binds data.
            dgv030MAX060F010.DataSource = Nothing

        Catch ex As Exception
            ErrorProc(ex, True)
            CancelProc()
        End Try
    End Sub

    ''' <summary>
    ''' メニュー閉じるボタン押下イベントの処理です。
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">フォームクロース処理可否</param>
    ''' <remarks></remarks>
    Private Sub MAX060F010_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Runs the base closing step, then in Finally drops the helpers and the ENV0012 value
        ' whether or not that step threw; cliSearch is the one helper disposed before it is
        ' released.
        log(clsSysMst.logLevel.logNML, "MAX060F010_FormClosing", "医療費明細情報削除画面＿閉じる Start")

        Try
            FormClosingProc(False)
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            cliGridStyle = Nothing
            cliGridSort = Nothing
            If Not cliSearch Is Nothing Then
                cliSearch.Dispose()
            End If
            cliSearch = Nothing
            strENV0012 = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' When the patient From field is left, copies its text into an empty To field, so one patient
    ''' needs typing only once; a To value already typed is kept. ChkData's ValidateChildren also
    ''' raises this event, so the copy happens before its empty-field checks.
    ''' </summary>
    Private Sub msk012MAX060F010_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles msk012MAX060F010.Validated


        log(clsSysMst.logLevel.logNML, "msk012MAX060F010_Validated", "患者番号From＿フォーカス移動 Start")

        Try
            If Me.msk014MAX060F010.Text.Length = 0 Then
                ' sender is typed Object, so .text is resolved late at run time.
                Me.msk014MAX060F010.Text = sender.text
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' Same From-to-To copy for the management number range, so a single number can be searched by
    ''' typing it once.
    ''' </summary>
    Private Sub num016MAX060F010_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles num016MAX060F010.Validated


        log(clsSysMst.logLevel.logNML, "txt016MAX060F010_Validated", "管理番号From＿フォーカス移動 Start")

        Try
            If Me.num018MAX060F010.Text.Length = 0 Then
                Me.num018MAX060F010.Text = sender.text
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub


#End Region

#Region "ボタンイベント"
    ''' <summary>
    ''' Search button; Finally restores the cursor whether or not SelProc throws, and ErrorProc
    ''' reports whatever SelProc rethrows.
    ''' </summary>
    Private Sub btn019MAX060F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn019MAX060F010.Click
        log(clsSysMst.logLevel.logNML, "btn019MAX060F010_Click", "検索ボタンクリック Start")

        Try
            Me.Cursor = Cursors.WaitCursor

            SelProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Delete button; F5KeyProc runs the same UpdProc, so both paths share the tick check, the
    ''' confirmation and the refresh.
    ''' </summary>
    Private Sub btn024MAX060F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn024MAX060F010.Click
        log(clsSysMst.logLevel.logNML, "btn024MAX060F010_Click", "削除ボタンクリック Start")

        Try
            Me.Cursor = Cursors.WaitCursor

            UpdProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Clear button: empties only the grid and its two count labels; the search conditions keep
    ''' their values.
    ''' </summary>
    Private Sub btn023MAX060F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn023MAX060F010.Click
        log(clsSysMst.logLevel.logNML, "btn023MAX060F010_Click", "クリアボタンクリック Start")

        Try
            Me.Cursor = Cursors.WaitCursor

            ClearInput()
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Select all: ticks every row, then recounts so lbl026 shows the number of rows.
    ''' </summary>
    Private Sub btn021MAX060F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn021MAX060F010.Click
        log(clsSysMst.logLevel.logNML, "btn021MAX060F010_Click", "全選択ボタンクリック Start")

        Try
            Me.Cursor = Cursors.WaitCursor

            DataGridCheck(True)
            DataGridCheckCounter()
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Deselect all: clears every tick and recounts, leaving lbl026 at 0.
    ''' </summary>
    Private Sub btn022MAX060F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn022MAX060F010.Click
        log(clsSysMst.logLevel.logNML, "btn022MAX060F010_Click", "全解除ボタンクリック Start")

        Try
            Me.Cursor = Cursors.WaitCursor

            DataGridCheck(False)
            DataGridCheckCounter()
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "データグリッドイベント"

    ''' <summary>
    ''' データグリッドセルクリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overridable Sub dgv030MAX060F010_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv030MAX060F010.CellContentClick
        ' Commits a tick box change the moment its content is clicked, so DataGridCheckCounter
        ' reads the new state; without CommitEdit the change would stay a pending edit until the
        ' cell is left. Overridable so a derived form can change this handling.
        log(clsSysMst.logLevel.logNML, System.Reflection.MethodBase.GetCurrentMethod().Name, "チェックボックス編集 START")
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Clicks on header cells arrive with a row or column index of -1 and are ignored.
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then
                Exit Sub
            End If

            Dim dgv As DataGridView = DirectCast(sender, DataGridView)

            ' Only tick box columns are committed and recounted; clicks in other columns leave the
            ' count alone.
            If True = (TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn) Then
                dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)
                DataGridCheckCounter()
            End If
            dgv = Nothing
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' グリットマウスアップ(大項目情報)
    ''' </summary>
    ''' <param name="sender">発生元</param>
    ''' <param name="e">マウスイベント</param>
    ''' <remarks></remarks>
    Private Sub dgv030MAX060F010_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles dgv030MAX060F010.MouseUp

        ' Second path for tick edits: on mouse release, if the current cell sits in a tick box
        ' column and still holds an uncommitted edit, commits it and recounts.
        log(clsSysMst.logLevel.logDBG, System.Reflection.MethodBase.GetCurrentMethod().Name, "グリットマウスアップ START")

        Try

            Dim grid As DataGridView = DirectCast(sender, DataGridView)

            ' レコード数カウント
            If grid.Rows.Count = 0 Then
                ' With no rows there is no current cell to inspect, so the handler stops here.
                Exit Sub
            End If
            If TypeOf grid.Columns(grid.CurrentCell.ColumnIndex) Is DataGridViewCheckBoxColumn AndAlso grid.IsCurrentCellDirty Then
                grid.CommitEdit(DataGridViewDataErrorContexts.Commit)
                DataGridCheckCounter()
            End If

            grid = Nothing
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' ヘッダークリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv030MAX060F010_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv030MAX060F010.ColumnHeaderMouseClick

        ' Sorts the grid on the clicked header's column; clicks on the tick column are passed
        ' over.
        log(clsSysMst.logLevel.logNML, "dgv030MAX060F010_ColumnHeaderMouseClick", "データグリッドヘッダクリック START")
        Dim ht As ArrayList = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor

            With Me.dgv030MAX060F010

                '0列目を除く場合
                If 0 < e.ColumnIndex AndAlso Not .Columns(e.ColumnIndex).DataPropertyName = "SELECTED" Then
                    ' Sorting is by one column at a time: the previous key is cleared and the
                    ' clicked column is sorted with Enum_SortType.ASC. The tick box column is
                    ' excluded both by index 0 and by its SELECTED property name.
                    Me.cliGridSort.Clear()

                    ht = New ArrayList

                    ' One sort key: the column's bound property name with ascending order, filed
                    ' under the column's name.
                    ht.Add(New DictionaryEntry(.Columns(e.ColumnIndex).DataPropertyName, clsGridSort.Enum_SortType.ASC))
                    Me.cliGridSort.Add(.Columns(e.ColumnIndex).Name, ht)

                    Me.cliGridSort.SortRow(Me.dgv030MAX060F010, .Columns(e.ColumnIndex).Name, e.ColumnIndex)

                    ' After sorting, moves the current cell to the first row and scrolls to the
                    ' top, so the view does not stay where the previously selected row used to be.
                    If .Rows.Count > 0 Then '一番上の行へスクロール
                        .CurrentCell = .Rows(0).Cells(0)
                        .FirstDisplayedScrollingRowIndex = 0
                        .Select()
                    End If

                End If
            End With
        Catch ex As Exception
            ErrorProc(ex, True)

        Finally

            ' Empties the key list whether or not sorting succeeded.
            If ht IsNot Nothing Then
                ht.Clear()

            End If
            ht = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' データグリッドバリデートイベント
    ''' </summary>
    ''' <param name="sender">発生元</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub dgv030MAX060F010_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv030MAX060F010.Validated

        log(clsSysMst.logLevel.logNML, "dgv030MAX060F010_Validated", "データグリッドフォーカス移動 Start")
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Recounts ticks whenever focus leaves the grid, as one more point where lbl026 is
            ' brought in step with the tick cells.
            DataGridCheckCounter()
        Catch ex As Exception
            ErrorProc(ex, True)

        Finally

            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "内部処理"
    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <returns>True：OK　False：NG</returns>
    ''' <remarks></remarks>
    Private Function ChkData() As Boolean
        ' Checks the search conditions and returns True only when no error is listed. Errors are
        ' gathered with addErrList and then handed to nextErrForm, so every problem is collected
        ' before any is reported.
        log(clsSysMst.logLevel.logDBG, "ChkData", "入力チェック Start")

        Dim result As Boolean = False


        Try
            ' ValidateChildren raises validation on every child control first, which includes the
            ' From-to-To copies for patient and management numbers, so those To fields are filled
            ' before the emptiness checks below.
            If Me.ValidateChildren = True Then
                ' At least one of the four conditions must be ticked, else E0014 is recorded
                ' against chk003 with lbl002's caption. Each ticked condition then needs both its
                ' From and its To text non-empty; each empty side adds E0016 naming that control,
                ' with the checkbox caption plus a start or end suffix as the message argument.
                If chk003MAX060F010.Checked = False AndAlso _
                   chk007MAX060F010.Checked = False AndAlso _
                   chk011MAX060F010.Checked = False AndAlso _
                   chk015MAX060F010.Checked = False Then
                    '検索条件を設定してください。
                    addErrList("E0014", chk003MAX060F010.Name, Me.lbl002MAX060F010.Text, {Me.lbl002MAX060F010.Text, Nothing})
                End If

                'データ取込日
                If chk003MAX060F010.Checked = True Then
                    'データ取込日From
                    If String.IsNullOrEmpty(dte004MAX060F010.Text) Then
                        '必須チェック
                        'データ取込日を入力してください。
                        addErrList("E0016", dte004MAX060F010.Name, chk003MAX060F010.Text, {chk003MAX060F010.Text & "(開始)", Nothing})
                    End If

                    'データ取込日To
                    If String.IsNullOrEmpty(dte006MAX060F010.Text) Then
                        '必須チェック
                        'データ取込日を入力してください。
                        addErrList("E0016", dte006MAX060F010.Name, chk003MAX060F010.Text, {chk003MAX060F010.Text & "(終了)", Nothing})
                    End If
                End If

                '対象日付
                If chk007MAX060F010.Checked = True Then
                    '対象日付From
                    If String.IsNullOrEmpty(dte008MAX060F010.Text) Then
                        '必須チェック
                        '対象日付を入力してください。
                        addErrList("E0016", dte008MAX060F010.Name, chk007MAX060F010.Text, {chk007MAX060F010.Text & "(開始)", Nothing})
                    End If

                    '対象日付To
                    If String.IsNullOrEmpty(dte010MAX060F010.Text) Then
                        '必須チェック
                        '対象日付を入力してください。
                        addErrList("E0016", dte010MAX060F010.Name, chk007MAX060F010.Text, {chk007MAX060F010.Text & "(終了)", Nothing})
                    End If
                End If

                '患者番号
                If chk011MAX060F010.Checked = True Then
                    '患者番号From
                    If String.IsNullOrEmpty(msk012MAX060F010.Text) Then
                        '必須チェック
                        '患者番号を入力してください。
                        addErrList("E0016", msk012MAX060F010.Name, chk011MAX060F010.Text, {chk011MAX060F010.Text & "(開始)", Nothing})
                    End If

                    '患者番号To
                    If String.IsNullOrEmpty(msk014MAX060F010.Text) Then
                        '必須チェック
                        '患者番号を入力してください。
                        addErrList("E0016", msk014MAX060F010.Name, chk011MAX060F010.Text, {chk011MAX060F010.Text & "(終了)", Nothing})
                    End If
                End If

                '管理番号
                If chk015MAX060F010.Checked = True Then
                    '管理番号From
                    If String.IsNullOrEmpty(num016MAX060F010.Text) Then
                        '必須チェック
                        '管理番号を入力してください。
                        addErrList("E0016", num016MAX060F010.Name, chk015MAX060F010.Text, {chk015MAX060F010.Text & "(開始)", Nothing})
                    End If

                    '管理番号To
                    If String.IsNullOrEmpty(num018MAX060F010.Text) Then
                        '必須チェック
                        '管理番号を入力してください。
                        addErrList("E0016", num018MAX060F010.Name, chk015MAX060F010.Text, {chk015MAX060F010.Text & "(終了)", Nothing})
                    End If
                End If

            End If

            ' With any listed error the list goes to nextErrForm and False is returned, so SelProc
            ' runs no search.
            If getErrCount() > 0 Then
                nextErrForm()
            Else
                result = True
            End If

        Catch ex As Exception
            ' Rethrows so the caller's handler reports the exception.
            Throw
        End Try

        Return result

    End Function
    ''' <summary>
    ''' データ検索処理
    ''' </summary>
    ''' <param name="dat">取得データ</param>
    ''' <returns>Integer取得件数</returns>
    ''' <remarks></remarks>
    Private Function SelData(ByRef dat As DataTable) As Integer

        ' Runs the search query and fills dat through clsDB's adapter, returning its row count.
        ' Callers must have run cliSearch.getSearch first, since both the WHERE text from GetSQL
        ' and the parameter values bound below come from cliSearch.
        log(clsSysMst.logLevel.logDBG, "SelData", "データ検索処理 Start")
        Dim intRetCnt As Integer = -1

        Try
            Dim sql As String = Nothing

            Dim res As Integer = -1

            '--SQL文設定
            GetSQL(sql, Enum_PRCID.PRCID_SEL, 0)

            '--SQL文設定
            Using db As New clsDB(clsSysMst.ctlConfigData, False)
                ' subFlg 0 is ignored for PRCID_SEL. After the SQL text is set, setDbParamDa binds
                ' the values of the captured conditions to the parameters that getSqlWhere placed
                ' in that text.
                db.setSQLDa(sql, False)

                '--Where句設定
                cliSearch.setDbParamDa(db, CST_TABLECD_MTI_MED_COST_DETAILS)

                '--グリッドOnOff
                db.setParamDa("@SELECTED", clsDB.Enum_dbType.INTEGER)
                ' @SELECTED becomes the SELECTED column with value 0 on every row, giving the
                ' bound tick column an initial unticked value; the header click handler recognises
                ' the tick column by this property name.
                db.setValDa("@SELECTED", 0, False)

                db.execQueryDa(dat)
                ' A count of 0 is a valid result: setDataGridView then leaves the grid unbound and
                ' SelProc shows I0001.
                intRetCnt = dat.Rows.Count
                Return intRetCnt
            End Using

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 削除処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function DelData() As Boolean
        ' Deletes the ticked rows and rebuilds their dependent records inside one transaction on
        ' one connection: any step reporting failure rolls back and returns False, and an
        ' exception is rolled back in the inner Finally. Returns True only after a commit with no
        ' listed error.
        log(clsSysMst.logLevel.logDBG, "DelData", "データ削除処理 Start")

        Dim alPatno As ArrayList = Nothing

        Try
            alPatno = New ArrayList()

            Using db As New clsDB(clsSysMst.ctlConfigData, False)

                Try

                    ' Begins the transaction every step below shares through db; nothing is
                    ' written until the commit after DelDetail.
                    db.ctlTran(clsDB.Enum_TranCtl.tranStart, False)

                    '選択された患者を取得する
                    GetPatnoAry(alPatno)

                    ' alPatno now holds each ticked patient once. chkStartStatus receives those
                    ' patients, the delete button's name and a status text; the patients it
                    ' returns are left out of every later step, both the zeroing and final delete
                    ' of their rows and the per-patient rebuild. A Nothing result excludes no one.
                    Dim alChkStart As ArrayList = chkStartStatus(alPatno.ToArray, btn024MAX060F010.Name, "処理中")


                    ' Zeroing comes before the copies: the ticked rows still exist when
                    ' CopyDetailData runs, so they are copied but add nothing to the sums.
                    ' Example: a patient with MED_COST01 of 1,000 and 500 on two rows, the 500 row
                    ' ticked, is rebuilt with a MED_COST01 total of 1,000.
                    Dim pid As String = Nothing

                    '明細日付情報のクリア
                    If ClearDetailData(db, alChkStart) = False Then
                        ' A failed zeroing rolls back before any patient is processed.
                        db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                        Return False
                    End If

                    'エラー無しの場合
                    For Each pid In alPatno
                        ' Each pass runs seven steps in this order, since each reads what the
                        ' previous one left in the work table. After the copy and link steps, the
                        ' statements select work rows by host name only, so rows copied for
                        ' earlier patients stay in scope until DelWrk and each later pass rebuilds
                        ' those patients' records again from the same rows.
                        If alChkStart IsNot Nothing AndAlso alChkStart.IndexOf(pid) <> -1 Then
                            ' Patients returned by chkStartStatus are skipped entirely.
                            Continue For
                        End If

                        '１．医療費明細ワーク作成
                        If CopyDetailData(db, pid) = False Then
                            ' Any failing step rolls back everything done so far, earlier patients
                            ' included, and returns False.
                            db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                            Return False
                        End If

                        '２．入院・外泊関連付け（医療費明細）作成
                        If DetailRelationship(db, pid) = False Then
                            db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                            Return False
                        End If

                        '３．対象外データの削除
                        If DelDetailDataNoRel(db, pid) = False Then
                            db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                            Return False
                        End If

                        '医療費情報の削除（準備）
                        If DelMedCostPre(db, pid) = False Then
                            db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                            Return False
                        End If

                        '医療費情報計算
                        If CalcMedCost(db, pid) = False Then
                            db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                            Return False
                        End If

                        '医療費情報の削除（医療費無しのもの）
                        If DelMedCostZero(db, pid) = False Then
                            db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                            Return False
                        End If

                        '９．医療費合計、医療費数の更新
                        If UpdateMedCost(db, pid) = False Then
                            db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                            Return False
                        End If
                    Next

                    'ワークテーブルの削除
                    If DelWrk(db) = False Then
                        ' Work rows are kept until every patient is done and removed in one
                        ' statement; a failure here still rolls back the whole delete.
                        db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                        Return False
                    End If

                    'チェックした明細情報の削除
                    If DelDetail(db, alChkStart) = False Then
                        ' DelDetail comes last: the ticked rows were already counted as zero in
                        ' the rebuild, so removing them leaves the new totals unchanged. Its
                        ' failure rolls back the rebuild as well.
                        db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                        Return False
                    End If

                    ' Commit precedes the error check, so errors listed during the run do not undo
                    ' the delete.
                    db.ctlTran(clsDB.Enum_TranCtl.tranCom, False)

                    ' With listed errors, nextErrForm receives CST_RUNPROC_NAME, the value rcvData
                    ' looks for before showing the completion message I0006; False here means
                    ' UpdProc neither shows I0006 itself nor refreshes the grid.
                    If getErrCount() > 0 Then
                        nextErrForm(CST_RUNPROC_NAME)
                        Return False
                    Else
                        Return True
                    End If


                Catch ex As Exception
                    Throw
                Finally
                    ' Rolls back when statTran reports an open transaction, for example after a
                    ' step threw.
                    If db.statTran = True Then
                        db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                    End If

                End Try
            End Using

        Catch ex As Exception

            Throw
        Finally
            ' The patient list is emptied whatever the outcome.
            If Not alPatno Is Nothing Then
                alPatno.Clear()
            End If
            alPatno = Nothing

        End Try
    End Function

    ''' <summary>
    ''' データグリッドで選択された明細の医療費データをクリア
    ''' </summary>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Private Function ClearDetailData(ByRef db As clsDB, ByVal errPtn As ArrayList) As Boolean
        ' Sets all 45 cost columns to 0 on each ticked detail row, one UPDATE per row, skipping
        ' rows whose patient is in errPtn. Returns False at the first statement reporting -1,
        ' leaving DelData to roll back.
        log(clsSysMst.logLevel.logDBG, "ClearDetailData", "データグリッドで選択された明細の医療費データをクリア Start")

        Dim blnResult As Boolean = False

        Try
            Dim sql As String = Nothing
            Dim intRecCnt As Integer = 0

            ' Rows are visited in grid order; the current sort order does not change which rows
            ' are updated.
            For intIdx As Integer = 0 To Me.dgv030MAX060F010.Rows.Count - 1
                With dgv030MAX060F010.Rows(intIdx)

                    ' A row counts as ticked when its cell Value is True or, for a tick not yet
                    ' committed, when its edited formatted value is True. GetPatnoAry and
                    ' DelDetail use the same test, so all three act on the same rows.
                    If (.Cells(Enum_GRIDCOLUMN.COLUMN_CHECK).Value = True OrElse _
                        CBool(.Cells(Enum_GRIDCOLUMN.COLUMN_CHECK).GetEditedFormattedValue(intIdx, DataGridViewDataErrorContexts.Formatting))) AndAlso _
                       (errPtn Is Nothing OrElse errPtn.IndexOf(.Cells(Enum_GRIDCOLUMN.COLUMN_PATIENT_NO).Value) = -1) Then

                        ' Patient number, cost date and serial form the detail row's key;
                        ' DelDetail later deletes by the same three values.
                        Dim strPatNo As String = CStr(.Cells(Enum_GRIDCOLUMN.COLUMN_PATIENT_NO).Value)
                        Dim mcd As String = CStr(.Cells(Enum_GRIDCOLUMN.COLUMN_MED_COST_DATE).Value)
                        Dim intNum As Integer = CInt(.Cells(Enum_GRIDCOLUMN.COLUMN_MED_SERIAL_NO).Value)

                        ' The statement text is rebuilt and its parameters declared again for each
                        ' row before values are bound.
                        GetSQL(sql, Enum_PRCID.PRCID_DEL, Enum_SQLSUBID.SQLSUBID_DETAIL_CLR)
                        db.setSQL(sql, False)

                        '-- 入力パラメータの設定
                        db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                        db.setParam("@MED_COST_DATE", clsDB.Enum_dbType.DATE)
                        db.setParam("@SERIAL_NO", clsDB.Enum_dbType.INTEGER)

                        '-- 入力パラメータへ値を設定
                        db.setVal("@PATIENT_NO", strPatNo)
                        db.setVal("@MED_COST_DATE", mcd)
                        db.setVal("@SERIAL_NO", intNum, False)

                        'SQL実行
                        intRecCnt = db.execNonQuery(False)

                        ' Only -1 counts as failure; any other count, 0 included, lets the loop
                        ' continue.
                        If intRecCnt = -1 Then
                            Return blnResult
                        End If

                    End If

                End With

            Next

            ' Reached after every ticked row was updated, or when nothing was ticked.
            blnResult = True

        Catch ex As Exception
            Throw
        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' 医療費明細レコードをワークへコピー
    ''' </summary>
    ''' <param name="strPatNo">医療費明細テーブル</param>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Private Function CopyDetailData(ByRef db As clsDB, ByVal strPatNo As String) As Boolean
        ' Copies every detail row of one patient into MTW_MED_COST_INFO under this host's name,
        ' stamped with the login id and current time. The linking and rebuild steps then work only
        ' from these copies.
        log(clsSysMst.logLevel.logDBG, "CopyDetailData", "医療費明細レコードをワークへコピー Start")

        Dim blnResult As Boolean = False

        Try
            Dim sql As String = Nothing
            Dim intRecCnt As Integer = 0

            ' The INSERT has no column list, so values go in by position: the work table's columns
            ' must keep exactly this order, 45 cost columns included.
            GetSQL(sql, Enum_PRCID.PRCID_DEL, Enum_SQLSUBID.SQLSUBID_DETAIL_CPY_WORK)
            db.setSQL(sql, False)

            '-- 入力パラメータの設定
            db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)
            db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
            db.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
            db.setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)

            '-- 入力パラメータへ値を設定
            db.setVal("@HOST_NM", clsConst.CST_HOST_NM)
            db.setVal("@PATIENT_NO", strPatNo)
            db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId())
            db.setVal("@LASTUPD_DT", Date.Now)

            'SQL実行
            intRecCnt = db.execNonQuery(False)

            ' Only -1 is failure; a patient with no detail rows copies nothing and still succeeds.
            If intRecCnt = -1 Then
                Return blnResult
            End If

            blnResult = True

        Catch ex As Exception
            Throw
        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' 医療費明細の関連付け
    ''' </summary>
    ''' <param name="strPatNo">医療費明細テーブル</param>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Private Function DetailRelationship(ByRef db As clsDB, ByVal strPatNo As String) As Boolean
        ' Links each of the patient's work rows to the first period, in query order, whose dates
        ' contain the row's cost date, writing that period's history and leave numbers and
        ' OBJECT_FLG 1. Rows matching no period stay unlinked, and DelDetailDataNoRel removes them
        ' next.
        log(clsSysMst.logLevel.logDBG, "DetailRelationship", "医療費明細の関連付け Start")

        Dim blnResult As Boolean = False

        ' 戻り用データテーブル_病床情報
        Dim resTableHSP As ArrayList = Nothing
        ' 戻り用データテーブル_外泊情報
        Dim resTableCH As ArrayList = Nothing

        Dim intRecCnt As Integer = -1
        Dim sql As String = Nothing

        Dim str患者番号 As String = Nothing
        Dim str医療費日付 As String = Nothing
        Dim int医療費連番 As Integer = Nothing

        Dim startDt As Date = Nothing
        Dim endDt As Date = Nothing

        Try
            resTableHSP = New ArrayList
            resTableCH = New ArrayList

            ' The period list depends on the setting: 1 or 2 loads admissions from MTI_HSP with
            ' leave number 0; 0, 3 or 4 loads leave periods from MTI_CH. Both land in resTableHSP,
            ' and the inner loop tells them apart by record type. Any other value leaves the list
            ' empty, so no work row is linked.
            Select Case strENV0012
                ' ■ 回復期病棟管理区分が「１：回復期病棟管理」の場合
                ' ■ 回復期病棟管理区分が「２：M1,M2,M3PDPM移行」の場合
                Case 1, 2

                    '該当データを抽出
                    GetSQL(sql, Enum_PRCID.PRCID_DEL, Enum_SQLSUBID.SQLSUBID_GET_MTI_HSP)
                    db.setSQL(sql, False)

                    db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                    db.setVal("@PATIENT_NO", strPatNo)

                    ' Rows come back ordered by history number and admission date, the order the
                    ' inner loop tries them in.
                    intRecCnt = db.execQuery(GetType(datMAX060F010_CHECKDATMST_HSP_Rec), resTableHSP, False)

                    If intRecCnt = -1 Then
                        Return blnResult
                    End If

                Case 0, 3, 4

                    '該当データを抽出
                    GetSQL(sql, Enum_PRCID.PRCID_DEL, Enum_SQLSUBID.SQLSUBID_GET_MTI_CH)
                    db.setSQL(sql, False)

                    db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                    db.setVal("@PATIENT_NO", strPatNo)

                    ' Leave periods also go into resTableHSP, ordered by history number, leave
                    ' number and start date.
                    intRecCnt = db.execQuery(GetType(datMAX060F010_CHECKDATMST_CH_Rec), resTableHSP, False)

                    If intRecCnt = -1 Then
                        Return blnResult
                    End If

                Case Else
                    '何もしない。
            End Select

            '該当データを抽出
            GetSQL(sql, Enum_PRCID.PRCID_DEL, Enum_SQLSUBID.SQLSUBID_GET_MTW_MED_COST_INFO)
            ' This patient's work rows are read into resTableCH in cost date and serial order.
            db.setSQL(sql, False)

            db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)
            db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
            db.setVal("@HOST_NM", clsConst.CST_HOST_NM)
            db.setVal("@PATIENT_NO", strPatNo)

            intRecCnt = db.execQuery(GetType(datMAX060F010_CHECKDATWRK_Rec), resTableCH, False)

            If intRecCnt = -1 Then
                Return blnResult
            End If

            ' One pass per work row; its cost date is kept as text and converted with CDate at
            ' each comparison.
            For intIdx As Integer = 0 To resTableCH.Count - 1

                Dim datMAX060F010_CHECKDATWRK_Recs As datMAX060F010_CHECKDATWRK_Rec = Nothing

                datMAX060F010_CHECKDATWRK_Recs = CType(resTableCH(intIdx), datMAX060F010_CHECKDATWRK_Rec)
                str医療費日付 = CStr(datMAX060F010_CHECKDATWRK_Recs.MED_COST_DATE)
                int医療費連番 = datMAX060F010_CHECKDATWRK_Recs.SERIAL_NO
                str患者番号 = datMAX060F010_CHECKDATWRK_Recs.PATIENT_NO

                ' Reset per work row; they reach the database only when a period matches.
                Dim intHspNo As Integer = 0     '入院歴
                Dim intChNo As Integer = 0      '外泊番号

                ' Cleared so each work row starts its search with empty period dates.
                startDt = Nothing
                endDt = Nothing

                For intIdx2 As Integer = 0 To resTableHSP.Count - 1

                    ' blnGetFlg stays True, so each test below reads as "the record is of this
                    ' type".
                    Dim blnGetFlg As Boolean = True

                    ' ■ 回復期病棟管理区分が「１：回復期病棟管理」の場合
                    ' ■ 回復期病棟管理区分が「２：M1,M2,M3PDPM移行」の場合
                    If blnGetFlg = (TypeOf resTableHSP(intIdx2) Is datMAX060F010_CHECKDATMST_HSP_Rec) Then
                        ' Admission periods use HSP_DT and OUT_HSP_DT as their bounds; the leave
                        ' number comes from the query's constant 0.
                        Dim datMAX060F010_CHECKDATMST_HSP_Recs As datMAX060F010_CHECKDATMST_HSP_Rec = CType(resTableHSP(intIdx2), datMAX060F010_CHECKDATMST_HSP_Rec)
                        str患者番号 = datMAX060F010_CHECKDATMST_HSP_Recs.PATIENT_NO
                        intHspNo = datMAX060F010_CHECKDATMST_HSP_Recs.HSP_HISTORY_NO
                        intChNo = datMAX060F010_CHECKDATMST_HSP_Recs.CH_NO
                        startDt = datMAX060F010_CHECKDATMST_HSP_Recs.HSP_DT
                        endDt = datMAX060F010_CHECKDATMST_HSP_Recs.OUT_HSP_DT
                        datMAX060F010_CHECKDATMST_HSP_Recs = Nothing

                    ElseIf blnGetFlg = (TypeOf resTableHSP(intIdx2) Is datMAX060F010_CHECKDATMST_CH_Rec) Then
                        ' Leave periods use START_DT and END_DT as bounds and carry their own
                        ' leave number.
                        Dim datMAX060F010_CHECKDATMST_CH_Recs As datMAX060F010_CHECKDATMST_CH_Rec = CType(resTableHSP(intIdx2), datMAX060F010_CHECKDATMST_CH_Rec)
                        str患者番号 = datMAX060F010_CHECKDATMST_CH_Recs.PATIENT_NO
                        intHspNo = datMAX060F010_CHECKDATMST_CH_Recs.HSP_HISTORY_NO
                        intChNo = datMAX060F010_CHECKDATMST_CH_Recs.CH_NO
                        startDt = datMAX060F010_CHECKDATMST_CH_Recs.START_DT
                        endDt = datMAX060F010_CHECKDATMST_CH_Recs.END_DT
                        datMAX060F010_CHECKDATMST_CH_Recs = Nothing
                    Else
                        '何もしない。
                    End If

                    ' ●入院歴or外泊開始日から退院日（or直近の月末日）の範囲内の場合
                    If (endDt = Nothing AndAlso CDate(str医療費日付) >= startDt) OrElse (CDate(str医療費日付) >= startDt AndAlso CDate(str医療費日付) <= endDt) Then

                        '入院歴・外泊番号設定
                        GetSQL(sql, Enum_PRCID.PRCID_DEL, Enum_SQLSUBID.SQLSUBID_UPD_MTW_MED_COST_INFO)
                        ' Reached when the cost date is on or after the period's start and either
                        ' the end is unset (equal to Date's default) or the date is on or before
                        ' the end; both ends are inclusive. Example: a period from day 10 to day
                        ' 20 takes days 10 and 20 but not day 21, and an open-ended period from
                        ' day 10 takes every later day.
                        db.setSQL(sql, False)

                        db.setParam("@HSP_HISTORY_NO", clsDB.Enum_dbType.INTEGER)
                        db.setParam("@CH_NO", clsDB.Enum_dbType.INTEGER)
                        db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)
                        db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                        db.setParam("@MED_COST_DATE", clsDB.Enum_dbType.DATE)
                        db.setParam("@SERIAL_NO", clsDB.Enum_dbType.INTEGER)

                        ' Writes the matched period's numbers into this work row and marks it
                        ' linked, keyed by host, patient, cost date and serial.
                        db.setVal("@HSP_HISTORY_NO", intHspNo, False)
                        db.setVal("@CH_NO", intChNo, False)
                        db.setVal("@HOST_NM", clsConst.CST_HOST_NM)
                        db.setVal("@PATIENT_NO", str患者番号)
                        db.setVal("@MED_COST_DATE", str医療費日付)
                        db.setVal("@SERIAL_NO", int医療費連番, False)

                        intRecCnt = db.execNonQuery(False)

                        If intRecCnt = -1 Then
                            Return blnResult
                        End If

                        ' Stops at the first matching period, so where periods overlap the one
                        ' earlier in query order wins.
                        Exit For

                    End If

                Next

                datMAX060F010_CHECKDATWRK_Recs = Nothing
            Next

            blnResult = True

        Catch ex As Exception
            Throw
        Finally

            ' Both lists are emptied whatever the outcome.
            If Not resTableHSP Is Nothing Then
                resTableHSP.Clear()
            End If

            resTableHSP = Nothing

            If Not resTableCH Is Nothing Then
                resTableCH.Clear()
            End If

            resTableCH = Nothing

        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' 対象外の医療費明細ワーク削除
    ''' </summary>
    ''' <param name="strPatNo">医療費明細テーブル</param>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Private Function DelDetailDataNoRel(ByRef db As clsDB, ByVal strPatNo As String) As Boolean
        log(clsSysMst.logLevel.logDBG, "DelDetailDataNoRel", "対象外の医療費明細ワーク削除 Start")

        Dim blnResult As Boolean = False

        Try
            Dim sql As String = Nothing
            Dim intRecCnt As Integer = 0

            ' Deletes every work row of this host still unlinked, OBJECT_FLG 0 or NULL, so the
            ' rebuild uses only cost dates that fall within a period. The statement filters by
            ' host name only.
            GetSQL(sql, Enum_PRCID.PRCID_DEL, Enum_SQLSUBID.SQLSUBID_DEL_MTW_MED_COST_INFO_NOREL)
            db.setSQL(sql, False)

            '-- 入力パラメータの設定
            db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)

            '-- 入力パラメータへ値を設定
            db.setVal("@HOST_NM", clsConst.CST_HOST_NM)

            'SQL実行
            intRecCnt = db.execNonQuery(False)

            If intRecCnt = -1 Then
                Return blnResult
            End If

            blnResult = True

        Catch ex As Exception
            Throw
        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' 医療費の削除（準備）
    ''' </summary>
    ''' <param name="strPatNo">入院・外泊関連付け（医療費）テーブル</param>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Private Function DelMedCostPre(ByRef db As clsDB, ByVal strPatNo As String) As Boolean
        log(clsSysMst.logLevel.logDBG, "DelMedCostPre", "医療費の削除（準備） Start")

        Dim blnResult As Boolean = False

        Try
            Dim sql As String = Nothing
            Dim intRecCnt As Integer = 0

            ' Deletes the existing MTI_MED_COST rows the rebuild is about to write again, so
            ' CalcMedCost does not add a second row per key. This first statement removes the
            ' admission-level rows (leave number 0) of every admission the work table touches.
            GetSQL(sql, Enum_PRCID.PRCID_DEL, Enum_SQLSUBID.SQLSUBID_DEL_MTI_MED_COST_PRE_HSP)
            db.setSQL(sql, False)

            '-- 入力パラメータの設定
            db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)

            '-- 入力パラメータへ値を設定
            db.setVal("@HOST_NM", clsConst.CST_HOST_NM)

            'SQL実行
            intRecCnt = db.execNonQuery(False)

            If intRecCnt = -1 Then
                Return blnResult
            End If

            ' Settings 0, 3 and 4 also delete rows matching each work row's admission and leave
            ' number; settings 1 and 2 skip it since their work rows all carry leave number 0,
            ' already covered above.
            If strENV0012 = 0 OrElse _
               strENV0012 = 3 OrElse _
               strENV0012 = 4 Then

                GetSQL(sql, Enum_PRCID.PRCID_DEL, Enum_SQLSUBID.SQLSUBID_DEL_MTI_MED_COST_PRE_CH)
                db.setSQL(sql, False)

                '-- 入力パラメータの設定
                db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)

                '-- 入力パラメータへ値を設定
                db.setVal("@HOST_NM", clsConst.CST_HOST_NM)

                'SQL実行
                intRecCnt = db.execNonQuery(False)

                If intRecCnt = -1 Then
                    Return blnResult
                End If

            End If

            blnResult = True

        Catch ex As Exception
            Throw
        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' 医療費情報計算
    ''' </summary>
    ''' <param name="strPatNo">入院・外泊関連付け（医療費）テーブル</param>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Private Function CalcMedCost(ByRef db As clsDB, ByVal strPatNo As String) As Boolean

        log(clsSysMst.logLevel.logDBG, "CalcMedCost", "医療費情報計算 Start")

        Dim blnResult As Boolean = False

        Try
            Dim sql As String = Nothing
            Dim intRecCnt As Integer = 0

            ' Rebuilds MTI_MED_COST from the linked work rows: one summed row per patient, history
            ' number and leave number. In settings 1 and 2 every work row's leave number is 0, so
            ' this writes exactly one row per admission.
            GetSQL(sql, Enum_PRCID.PRCID_DEL, Enum_SQLSUBID.SQLSUBID_INS_MTI_MED_COST_HSP)
            db.setSQL(sql, False)

            '-- 入力パラメータの設定
            db.setParam("@DATA_CAPTURE_DT", clsDB.Enum_dbType.DATE)
            db.setParam("@NEW_REG_DT", clsDB.Enum_dbType.DATE)
            db.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
            db.setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
            db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)

            '-- 入力パラメータへ値を設定
            db.setVal("@DATA_CAPTURE_DT", Date.Now)
            ' Capture, registration and update stamps all take the current time.
            db.setVal("@NEW_REG_DT", Date.Now)
            db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId)
            db.setVal("@LASTUPD_DT", Date.Now)
            db.setVal("@HOST_NM", clsConst.CST_HOST_NM)

            'SQL実行
            intRecCnt = db.execNonQuery(False)

            If intRecCnt = -1 Then
                Return blnResult
            End If

            ' Settings 0, 3 and 4 then add the admission-level row (leave number 0) summing every
            ' MTI_MED_COST row of each touched admission, which is why it must follow the insert
            ' above. Example: leave rows with MED_COST01 of 800 and 200 give an admission row of
            ' 1,000.
            If strENV0012 = 0 OrElse _
               strENV0012 = 3 OrElse _
               strENV0012 = 4 Then

                GetSQL(sql, Enum_PRCID.PRCID_DEL, Enum_SQLSUBID.SQLSUBID_INS_MTI_MED_COST_CH)
                db.setSQL(sql, False)

                '-- 入力パラメータの設定
                db.setParam("@DATA_CAPTURE_DT", clsDB.Enum_dbType.DATE)
                db.setParam("@NEW_REG_DT", clsDB.Enum_dbType.DATE)
                db.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                db.setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
                db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)

                '-- 入力パラメータへ値を設定
                db.setVal("@DATA_CAPTURE_DT", Date.Now)
                db.setVal("@NEW_REG_DT", Date.Now)
                db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId)
                db.setVal("@LASTUPD_DT", Date.Now)
                db.setVal("@HOST_NM", clsConst.CST_HOST_NM)

                'SQL実行
                intRecCnt = db.execNonQuery(False)

                If intRecCnt = -1 Then
                    Return blnResult
                End If
            End If

            blnResult = True

        Catch ex As Exception
            Throw
        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' 医療費情報の削除（医療費無しのもの）
    ''' </summary>
    ''' <param name="strPatNo">入院・外泊関連付け（医療費）テーブル</param>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Private Function DelMedCostZero(ByRef db As clsDB, ByVal strPatNo As String) As Boolean
        log(clsSysMst.logLevel.logDBG, "DelMedCostZero", "医療費情報の削除（医療費無しのもの） Start")

        Dim blnResult As Boolean = False

        Try
            Dim sql As String = Nothing
            Dim intRecCnt As Integer = 0

            ' Removes rebuilt rows whose 45 cost columns are all zero, first the admission-level
            ' rows of touched admissions. Example: when an admission's only detail row was the
            ' ticked one, its costs were zeroed, its sums are all 0 and its row goes, after which
            ' UpdateMedCost finds no row and writes a count of 0.
            GetSQL(sql, Enum_PRCID.PRCID_DEL, Enum_SQLSUBID.SQLSUBID_DEL_MTI_MED_COST_ZERO_HSP)
            db.setSQL(sql, False)

            '-- 入力パラメータの設定
            db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)

            '-- 入力パラメータへ値を設定
            db.setVal("@HOST_NM", clsConst.CST_HOST_NM)

            'SQL実行
            intRecCnt = db.execNonQuery(False)

            If intRecCnt = -1 Then
                Return blnResult
            End If

            ' Runs in every setting; in settings 1 and 2 it matches only leave-number-0 rows,
            ' which the statement above has already handled.
            GetSQL(sql, Enum_PRCID.PRCID_DEL, Enum_SQLSUBID.SQLSUBID_DEL_MTI_MED_COST_ZERO_CH)
            db.setSQL(sql, False)

            '-- 入力パラメータの設定
            db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)

            '-- 入力パラメータへ値を設定
            db.setVal("@HOST_NM", clsConst.CST_HOST_NM)

            'SQL実行
            intRecCnt = db.execNonQuery(False)

            If intRecCnt = -1 Then
                Return blnResult
            End If

            blnResult = True

        Catch ex As Exception
            Throw
        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' 医療費合計、医療費数の更新
    ''' </summary>
    ''' <param name="strPatNo">入院・外泊関連付け（医療費）テーブル</param>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Private Function UpdateMedCost(ByRef db As clsDB, ByVal strPatNo As String) As Boolean
        log(clsSysMst.logLevel.logDBG, "UpdateMedCost", "医療費合計、医療費数の更新 Start")

        Dim blnResult As Boolean = False

        Dim resTable As ArrayList = Nothing

        Try
            resTable = New ArrayList

            Dim sql As String = Nothing
            Dim intRecCnt As Integer = -1

            Dim datMAX060F010_TOTALCOST_Recs As datMAX060F010_TOTALCOST_Rec

            ' Recomputes total and count on the records touched by this run. 1 or 2: one update
            ' per touched admission in MTI_HSP. 0, 3 or 4: one update per touched leave period in
            ' MTI_CH, then the roll-up into MTI_HSP. Other values write no totals.
            Select Case strENV0012
                ' ■ 回復期病棟管理区分が「１：回復期病棟管理」の場合
                ' ■ 回復期病棟管理区分が「２：M1,M2,M3PDPM移行」の場合
                Case 1, 2

                    ' GetSQL here calls GetSubSQL, which reads the item master on its own
                    ' connection, outside this transaction.
                    GetSQL(sql, Enum_PRCID.PRCID_DEL, Enum_SQLSUBID.SQLSUBID_SEL_MTI_HSP_COST)
                    db.setSQL(sql, False)

                    db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)
                    db.setVal("@HOST_NM", clsConst.CST_HOST_NM)
                    intRecCnt = db.execQuery(GetType(datMAX060F010_TOTALCOST_Rec), resTable, False)

                    If intRecCnt = -1 Then
                        Return blnResult
                    End If

                    ' Each update binds its own row's values; GetSQL is called again per row but
                    ' returns the same UPDATE text.
                    For intIdx As Integer = 0 To resTable.Count - 1


                        GetSQL(sql, Enum_PRCID.PRCID_DEL, Enum_SQLSUBID.SQLSUBID_UPD_MTI_HSP_COST)
                        db.setSQL(sql, False)

                        datMAX060F010_TOTALCOST_Recs = CType(resTable(intIdx), datMAX060F010_TOTALCOST_Rec)

                        db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                        db.setParam("@HSP_HISTORY_NO", clsDB.Enum_dbType.INTEGER)
                        db.setParam("@TOTAL_MED_COST", clsDB.Enum_dbType.INTEGER)
                        db.setParam("@MED_COST_COUNT", clsDB.Enum_dbType.INTEGER)
                        db.setParam("@DATA_CAPTURE_DT", clsDB.Enum_dbType.DATE)
                        db.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                        db.setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)

                        db.setVal("@PATIENT_NO", datMAX060F010_TOTALCOST_Recs.PATIENT_NO)
                        db.setVal("@HSP_HISTORY_NO", datMAX060F010_TOTALCOST_Recs.HSP_HISTORY_NO, False)
                        ' COST is the sum of the item columns GetSubSQL chose from the matching
                        ' MTI_MED_COST row; CNT is 1 when that row exists and 0 otherwise.
                        ' Example: with items 01 and 03 under TOTAL_OBJECT_FLG -1 and 1,000 and
                        ' 250 in those columns, COST is 1,250 and CNT 1.
                        db.setVal("@TOTAL_MED_COST", datMAX060F010_TOTALCOST_Recs.COST, False)
                        db.setVal("@MED_COST_COUNT", datMAX060F010_TOTALCOST_Recs.CNT, False)
                        db.setVal("@DATA_CAPTURE_DT", Date.Now)
                        db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId)
                        db.setVal("@LASTUPD_DT", Date.Now)

                        datMAX060F010_TOTALCOST_Recs = Nothing

                        intRecCnt = db.execNonQuery(False)

                        If intRecCnt = -1 Then
                            Return blnResult
                        End If
                    Next

                ' Leave-period setting: totals are written per leave period first, then summed up
                ' into the admission.
                Case 0, 3, 4

                    GetSQL(sql, Enum_PRCID.PRCID_DEL, Enum_SQLSUBID.SQLSUBID_SEL_MTI_CH_COST)
                    db.setSQL(sql, False)

                    db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)
                    db.setVal("@HOST_NM", clsConst.CST_HOST_NM)
                    intRecCnt = db.execQuery(GetType(datMAX060F010_TOTALCOST_Rec), resTable, False)

                    If intRecCnt = -1 Then
                        Return blnResult
                    End If

                    For intIdx As Integer = 0 To resTable.Count - 1

                        GetSQL(sql, Enum_PRCID.PRCID_DEL, Enum_SQLSUBID.SQLSUBID_UPD_MTI_CH_COST)
                        db.setSQL(sql, False)

                        ' Each row carries the leave number, so the update hits exactly one leave
                        ' period.
                        datMAX060F010_TOTALCOST_Recs = CType(resTable(intIdx), datMAX060F010_TOTALCOST_Rec)

                        db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                        db.setParam("@HSP_HISTORY_NO", clsDB.Enum_dbType.INTEGER)
                        db.setParam("@CH_NO", clsDB.Enum_dbType.INTEGER)
                        db.setParam("@TOTAL_MED_COST", clsDB.Enum_dbType.INTEGER)
                        db.setParam("@MED_COST_COUNT", clsDB.Enum_dbType.INTEGER)
                        db.setParam("@DATA_CAPTURE_DT", clsDB.Enum_dbType.DATE)
                        db.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                        db.setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)

                        db.setVal("@PATIENT_NO", datMAX060F010_TOTALCOST_Recs.PATIENT_NO)
                        db.setVal("@HSP_HISTORY_NO", datMAX060F010_TOTALCOST_Recs.HSP_HISTORY_NO, False)
                        db.setVal("@CH_NO", datMAX060F010_TOTALCOST_Recs.CH_NO, False)
                        db.setVal("@TOTAL_MED_COST", datMAX060F010_TOTALCOST_Recs.COST, False)
                        db.setVal("@MED_COST_COUNT", datMAX060F010_TOTALCOST_Recs.CNT, False)
                        db.setVal("@DATA_CAPTURE_DT", Date.Now)
                        db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId)
                        db.setVal("@LASTUPD_DT", Date.Now)

                        datMAX060F010_TOTALCOST_Recs = Nothing

                        intRecCnt = db.execNonQuery(False)

                        If intRecCnt = -1 Then
                            Return blnResult
                        End If
                    Next

                    ' In settings 0, 3 and 4 the admission total becomes the sum of the
                    ' leave-period totals just written above, so this must follow the loop.
                    ' Example: leave periods totalling 12,000 and 3,500 give the admission 15,500.
                    ' The admission count is set to 1 if its leave periods' summed count is
                    ' above zero, otherwise 0.
                    GetSQL(sql, Enum_PRCID.PRCID_DEL, Enum_SQLSUBID.SQLSUBID_UPD_MIT_HSP_COST_FR_CH)
                    db.setSQL(sql, False)

                    db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                    db.setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)

                    db.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId)
                    db.setVal("@LASTUPD_DT", Date.Now)
                    db.setVal("@HOST_NM", clsConst.CST_HOST_NM)

                    intRecCnt = db.execNonQuery(False)

                    If intRecCnt = -1 Then
                        Return blnResult
                    End If

                Case Else
                    '何もしない。
            End Select
            ' Reached after all updates in the chosen branch, or at once for any other setting.
            blnResult = True

        Catch ex As Exception
            Throw
        Finally
            If Not resTable Is Nothing Then
                resTable.Clear()
            End If

            resTable = Nothing

        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' ワークテーブルの削除
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function DelWrk(ByRef db As clsDB) As Boolean

        log(clsSysMst.logLevel.logDBG, "DelWrk", "ワークテーブルの削除 Start")

        Dim blnResult As Boolean = False


        Try
            Dim sql As String = Nothing
            Dim intRecCnt As Integer = 0

            ' Deletes all of this host's work rows in one statement. It runs once after every
            ' patient, since each pass reads them; rows left behind would fall within the next
            ' run's host-wide statements.
            GetSQL(sql, Enum_PRCID.PRCID_DEL, Enum_SQLSUBID.SQLSUBID_DEL_WRK)
            db.setSQL(sql, False)

            '-- 入力パラメータの設定
            db.setParam("@HOST_NM", clsDB.Enum_dbType.STRING)

            '-- 入力パラメータへ値を設定
            db.setVal("@HOST_NM", clsConst.CST_HOST_NM)

            'SQL実行
            intRecCnt = db.execNonQuery(False)

            If intRecCnt = -1 Then
                Return blnResult
            End If

            blnResult = True

        Catch ex As Exception
            Throw
        End Try

        Return blnResult
    End Function

    ''' <summary>
    ''' チェックした明細情報の削除
    ''' </summary>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Private Function DelDetail(ByRef db As clsDB, ByVal errPtn As ArrayList) As Boolean

        log(clsSysMst.logLevel.logDBG, "DelDetail", "チェックした明細情報の削除 Start")

        Dim blnResult As Boolean = False

        Try
            Dim sql As String = Nothing
            Dim intRecCnt As Integer = 0

            ' Deletes each ticked detail row by patient number, cost date and serial, with the
            ' same tick and exclusion test as ClearDetailData, so the rows zeroed earlier are the
            ' ones removed; nothing rebinds the grid between the two calls.
            For intIdx As Integer = 0 To dgv030MAX060F010.Rows.Count - 1

                With dgv030MAX060F010.Rows(intIdx)

                    If (.Cells(Enum_GRIDCOLUMN.COLUMN_CHECK).Value = True OrElse _
                        CBool(.Cells(Enum_GRIDCOLUMN.COLUMN_CHECK).GetEditedFormattedValue(intIdx, DataGridViewDataErrorContexts.Formatting))) AndAlso _
                       (errPtn Is Nothing OrElse errPtn.IndexOf(.Cells(Enum_GRIDCOLUMN.COLUMN_PATIENT_NO).Value) = -1) Then


                        Dim strPatNo As String = CStr(.Cells(Enum_GRIDCOLUMN.COLUMN_PATIENT_NO).Value)
                        Dim mcd As String = CStr(.Cells(Enum_GRIDCOLUMN.COLUMN_MED_COST_DATE).Value)
                        Dim intNum As Integer = CInt(.Cells(Enum_GRIDCOLUMN.COLUMN_MED_SERIAL_NO).Value)

                        GetSQL(sql, Enum_PRCID.PRCID_DEL, Enum_SQLSUBID.SQLSUBID_DEL_DETAIL)
                        db.setSQL(sql, False)

                        '-- 入力パラメータの設定
                        db.setParam("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                        db.setParam("@MED_COST_DATE", clsDB.Enum_dbType.DATE)
                        db.setParam("@SERIAL_NO", clsDB.Enum_dbType.INTEGER)

                        '-- 入力パラメータへ値を設定
                        db.setVal("@PATIENT_NO", strPatNo)
                        db.setVal("@MED_COST_DATE", mcd)
                        db.setVal("@SERIAL_NO", intNum, False)

                        'SQL実行
                        intRecCnt = db.execNonQuery(False)

                        ' Only -1 is failure; DelData then rolls back the whole run.
                        If intRecCnt = -1 Then
                            Return blnResult
                        End If
                    End If
                End With
            Next

            blnResult = True

        Catch ex As Exception
            Throw
        End Try

        Return blnResult
    End Function

    ''' <summary>
    ''' 条件判定によるSQL作成
    ''' </summary>
    ''' <param name="sql">SQL文</param>
    ''' <param name="prcId">処理種別 1:検索 2:更新</param>
    ''' <remarks></remarks>
    Private Sub GetSQL(ByRef sql As String, ByVal prcId As Integer, ByVal subFlg As Integer)

        log(clsSysMst.logLevel.logDBG, "GetSQL", "SQL文作成 Start")
        Try

            Dim strWhere As String = Nothing

            ' Writes the statement for prcId and subFlg into sql. A prcId or subFlg with no
            ' matching Case leaves sql unchanged. Every PRCID_DEL statement takes its values
            ' through @ parameters the caller declares and binds after setSQL.
            Select Case prcId

                Case Enum_PRCID.PRCID_SEL
                    ' {0} is replaced with getSqlWhere's clause for the registered conditions. The
                    ' inner join keeps only details whose patient exists in XTI_BASICINFO, while
                    ' the left join keeps rows with an unknown department, DEPT_NM then being
                    ' NULL. CONVERT style 111 renders the capture date as year/month/day with
                    ' slashes, and the ORDER BY follows the detail key.
                    sql = String.Format(" SELECT @SELECTED AS SELECTED" & _
                                        "		,MTI_MED_COST_DETAILS.PATIENT_NO " & _
                                        "		,XTI_BASICINFO.PATIENT_NM " & _
                                        "		,MTI_MED_COST_DETAILS.MED_COST_DATE " & _
                                        "		,MTI_MED_COST_DETAILS.SERIAL_NO " & _
                                        "		,MTI_MED_COST_DETAILS.DEPT_CD " & _
                                        "		,MTM_DEPT.DEPT_NM " & _
                                        "		,MTI_MED_COST_DETAILS.MED_COST01 " & _
                                        "		,MTI_MED_COST_DETAILS.MED_COST02 " & _
                                        "		,MTI_MED_COST_DETAILS.MED_COST03 " & _
                                        "		,MTI_MED_COST_DETAILS.MED_COST04 " & _
                                        "		,MTI_MED_COST_DETAILS.MED_COST05 " & _
                                        "		,MTI_MED_COST_DETAILS.MNG_NO " & _
                                        "		,CONVERT(VARCHAR,MTI_MED_COST_DETAILS.DATA_CAPTURE_DT,111) AS DATA_CAPTURE_DT" & _
                                         "	FROM " & _
                                         "		MTI_MED_COST_DETAILS " & _
                                         "			INNER JOIN " & _
                                         "				XTI_BASICINFO " & _
                                         "			ON " & _
                                         "				MTI_MED_COST_DETAILS.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                                         "			LEFT JOIN " & _
                                         "				MTM_DEPT" & _
                                         "			ON " & _
                                         "				MTI_MED_COST_DETAILS.DEPT_CD = MTM_DEPT.DEPT_CD " & _
                                         "	{0} " & _
                                         " ORDER BY " & _
                                         "		 PATIENT_NO " & _
                                         "		,MED_COST_DATE " & _
                                         "		,SERIAL_NO ",
                                         cliSearch.getSqlWhere(CST_TABLECD_MTI_MED_COST_DETAILS, True))

                Case Enum_PRCID.PRCID_DEL
                    Select Case subFlg
                        Case Enum_SQLSUBID.SQLSUBID_DETAIL_CLR
                            ' Zeroes all 45 cost columns of one detail row but keeps the row, so
                            ' the copy step still picks it up.
                            sql = " UPDATE " & _
                                  "		MTI_MED_COST_DETAILS " & _
                                  "	SET " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST01 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST02 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST03 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST04 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST05 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST06 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST07 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST08 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST09 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST10 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST11 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST12 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST13 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST14 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST15 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST16 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST17 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST18 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST19 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST20 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST21 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST22 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST23 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST24 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST25 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST26 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST27 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST28 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST29 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST30 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST31 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST32 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST33 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST34 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST35 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST36 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST37 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST38 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST39 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST40 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST41 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST42 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST43 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST44 = 0, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST45 = 0 " & _
                                  "	WHERE " & _
                                  "		MTI_MED_COST_DETAILS.PATIENT_NO = @PATIENT_NO AND " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST_DATE = @MED_COST_DATE AND " & _
                                  "		MTI_MED_COST_DETAILS.SERIAL_NO = @SERIAL_NO"


                        '他客データの作成はコピー
                        Case Enum_SQLSUBID.SQLSUBID_DETAIL_CPY_WORK
                            ' Copies all of one patient's details into the work table tagged with
                            ' the host name, with 0, 0 and '0' filling the following columns by
                            ' position before the update stamps.
                            sql = " INSERT INTO " & _
                                  " MTW_MED_COST_INFO " & _
                                  " SELECT @HOST_NM, " & _
                                  "		MTI_MED_COST_DETAILS.PATIENT_NO, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST_DATE, " & _
                                  "		MTI_MED_COST_DETAILS.SERIAL_NO, " & _
                                  "		MTI_MED_COST_DETAILS.DEPT_CD, " & _
                                  "		MTI_MED_COST_DETAILS.MNG_NO, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST01, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST02, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST03, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST04, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST05, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST06, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST07, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST08, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST09, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST10, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST11, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST12, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST13, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST14, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST15, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST16, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST17, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST18, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST19, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST20, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST21, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST22, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST23, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST24, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST25, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST26, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST27, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST28, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST29, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST30, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST31, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST32, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST33, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST34, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST35, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST36, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST37, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST38, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST39, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST40, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST41, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST42, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST43, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST44, " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST45, " & _
                                  "		MTI_MED_COST_DETAILS.OTHER_DEPT_INFO, " & _
                                  "		MTI_MED_COST_DETAILS.DATA_CAPTURE_DT, " & _
                                  "		MTI_MED_COST_DETAILS.NEW_REG_DT, " & _
                                  "		0, " & _
                                  "		0,      '0', @LASTUPDUSER_CD, @LASTUPD_DT" & _
                                  " FROM " & _
                                  "		MTI_MED_COST_DETAILS " & _
                                  " WHERE " & _
                                  "		MTI_MED_COST_DETAILS.PATIENT_NO = @PATIENT_NO"

                            '入院歴・外泊関連付け
                        Case Enum_SQLSUBID.SQLSUBID_GET_MTI_HSP
                            ' Admission periods of one patient; CH_NO is the constant 0, so linked
                            ' work rows carry leave number 0. DetailRelationship treats an end
                            ' equal to Date's default as open.
                            sql = " SELECT " & _
                                  "		MTI_HSP.PATIENT_NO, " & _
                                  "		MTI_HSP.HSP_HISTORY_NO, " & _
                                  "		0 AS CH_NO, " & _
                                  "		MTI_HSP.HSP_DT, " & _
                                  "		MTI_HSP.OUT_HSP_DT " & _
                                  "	FROM " & _
                                  "		MTI_HSP " & _
                                  "	WHERE " & _
                                  "		MTI_HSP.PATIENT_NO = @PATIENT_NO" & _
                                  "	ORDER BY " & _
                                  "		MTI_HSP.PATIENT_NO, " & _
                                  "		MTI_HSP.HSP_HISTORY_NO, " & _
                                  "		MTI_HSP.HSP_DT "

                        Case Enum_SQLSUBID.SQLSUBID_GET_MTI_CH
                            ' Leave periods of one patient, each with its own history and leave
                            ' numbers.
                            sql = " SELECT " & _
                                  "		MTI_CH.PATIENT_NO, " & _
                                  "		MTI_CH.HSP_HISTORY_NO, " & _
                                  "		MTI_CH.CH_NO, " & _
                                  "		MTI_CH.START_DT, " & _
                                  "		MTI_CH.END_DT " & _
                                  "	FROM " & _
                                  "		MTI_CH " & _
                                  "	WHERE " & _
                                  "		MTI_CH.PATIENT_NO = @PATIENT_NO" & _
                                  "	ORDER BY " & _
                                  "		MTI_CH.PATIENT_NO, " & _
                                  "		MTI_CH.HSP_HISTORY_NO, " & _
                                  "		MTI_CH.CH_NO, " & _
                                  "		MTI_CH.START_DT "

                        Case Enum_SQLSUBID.SQLSUBID_GET_MTW_MED_COST_INFO
                            ' Only the key columns are read; linking needs no cost values.
                            sql = " SELECT " & _
                                  "		MTW_MED_COST_INFO.PATIENT_NO, " & _
                                  "		MTW_MED_COST_INFO.MED_COST_DATE, " & _
                                  "		MTW_MED_COST_INFO.SERIAL_NO " & _
                                  "	FROM " & _
                                  "		MTW_MED_COST_INFO " & _
                                  "	WHERE " & _
                                  "		MTW_MED_COST_INFO.HOST_NM = @HOST_NM" & _
                                  "	AND " & _
                                  "		MTW_MED_COST_INFO.PATIENT_NO = @PATIENT_NO" & _
                                  "	ORDER BY " & _
                                  "		MTW_MED_COST_INFO.MED_COST_DATE, " & _
                                  "		MTW_MED_COST_INFO.SERIAL_NO "

                        Case Enum_SQLSUBID.SQLSUBID_UPD_MTW_MED_COST_INFO
                            ' Setting OBJECT_FLG to 1 is what keeps the row through the next step.
                            sql = " UPDATE " & _
                                  "		MTW_MED_COST_INFO " & _
                                  " SET " & _
                                  "		MTW_MED_COST_INFO.HSP_HISTORY_NO = @HSP_HISTORY_NO, " & _
                                  "		MTW_MED_COST_INFO.CH_NO = @CH_NO, " & _
                                  "		MTW_MED_COST_INFO.OBJECT_FLG = 1 " & _
                                  "	WHERE " & _
                                  "		MTW_MED_COST_INFO.HOST_NM = @HOST_NM" & _
                                  "	AND " & _
                                  "		MTW_MED_COST_INFO.PATIENT_NO = @PATIENT_NO" & _
                                  "	AND " & _
                                  "		MTW_MED_COST_INFO.MED_COST_DATE = @MED_COST_DATE" & _
                                  "	AND " & _
                                  "		MTW_MED_COST_INFO.SERIAL_NO = @SERIAL_NO"

                        Case Enum_SQLSUBID.SQLSUBID_DEL_MTW_MED_COST_INFO_NOREL
                            ' Removes every unlinked work row of this host, NULL flags included.
                            sql = " DELETE " & _
                                   " FROM " & _
                                   "		MTW_MED_COST_INFO " & _
                                   "	WHERE " & _
                                   "		MTW_MED_COST_INFO.HOST_NM = @HOST_NM" & _
                                   "	AND " & _
                                   "		(MTW_MED_COST_INFO.OBJECT_FLG = 0 " & _
                                   "	OR " & _
                                   "		 MTW_MED_COST_INFO.OBJECT_FLG IS NULL) "

                        Case Enum_SQLSUBID.SQLSUBID_DEL_MTI_MED_COST_PRE_HSP
                            ' Deletes the admission-level rows (CH_NO 0) of each patient and
                            ' history number present in the work table; the columns listed inside
                            ' EXISTS do not affect its result.
                            sql = " DELETE " & _
                                  "	FROM " & _
                                  "		MTI_MED_COST " & _
                                  "	WHERE " & _
                                  "		EXISTS " & _
                                  "			(SELECT " & _
                                  "				MTW_MED_COST_INFO.PATIENT_NO, " & _
                                  "				MTW_MED_COST_INFO.HSP_HISTORY_NO " & _
                                  "			 FROM " & _
                                  "				MTW_MED_COST_INFO " & _
                                  "			 WHERE " & _
                                  "				MTW_MED_COST_INFO.HOST_NM = @HOST_NM" & _
                                  "			 AND " & _
                                  "				MTW_MED_COST_INFO.PATIENT_NO = MTI_MED_COST.PATIENT_NO " & _
                                  "			 AND " & _
                                  "				MTW_MED_COST_INFO.HSP_HISTORY_NO = MTI_MED_COST.HSP_HISTORY_NO " & _
                                  "			 ) " & _
                                  " AND " & _
                                  "		MTI_MED_COST.CH_NO = 0 "

                        Case Enum_SQLSUBID.SQLSUBID_DEL_MTI_MED_COST_PRE_CH
                            ' Deletes rows whose patient, history and leave number all match some
                            ' work row, leave rows included.
                            sql = " DELETE " & _
                               "	FROM " & _
                               "		MTI_MED_COST " & _
                               "	WHERE " & _
                               "		EXISTS " & _
                               "			(SELECT " & _
                               "				MTW_MED_COST_INFO.PATIENT_NO, " & _
                               "				MTW_MED_COST_INFO.HSP_HISTORY_NO " & _
                               "			 FROM " & _
                               "				MTW_MED_COST_INFO " & _
                               "			 WHERE " & _
                               "				MTW_MED_COST_INFO.HOST_NM = @HOST_NM" & _
                               "			 AND " & _
                               "				MTW_MED_COST_INFO.PATIENT_NO = MTI_MED_COST.PATIENT_NO " & _
                               "			 AND " & _
                               "				MTW_MED_COST_INFO.HSP_HISTORY_NO = MTI_MED_COST.HSP_HISTORY_NO " & _
                               "			 AND " & _
                               "				MTW_MED_COST_INFO.CH_NO = MTI_MED_COST.CH_NO " & _
                               "			 ) "

                        Case Enum_SQLSUBID.SQLSUBID_INS_MTI_MED_COST_HSP
                            ' No column list, so MTI_MED_COST's columns must follow this order:
                            ' keys, 45 cost sums, capture date, registration date, user and update
                            ' time. One row per patient, history and leave number among this
                            ' host's work rows.
                            sql = " INSERT INTO " & _
                                  " 	MTI_MED_COST " & _
                                  " SELECT " & _
                                  "		MTW_MED_COST_INFO.PATIENT_NO, " & _
                                  "		MTW_MED_COST_INFO.HSP_HISTORY_NO, " & _
                                  "		MTW_MED_COST_INFO.CH_NO, " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST01), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST02), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST03), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST04), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST05), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST06), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST07), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST08), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST09), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST10), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST11), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST12), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST13), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST14), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST15), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST16), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST17), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST18), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST19), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST20), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST21), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST22), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST23), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST24), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST25), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST26), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST27), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST28), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST29), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST30), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST31), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST32), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST33), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST34), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST35), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST36), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST37), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST38), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST39), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST40), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST41), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST42), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST43), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST44), " & _
                                  "		SUM(MTW_MED_COST_INFO.MED_COST45), " & _
                                  "@DATA_CAPTURE_DT, " & _
                                  "@NEW_REG_DT, " & _
                                  "@LASTUPDUSER_CD, " & _
                                  "@LASTUPD_DT" & _
                                  "	FROM " & _
                                  "		MTW_MED_COST_INFO " & _
                                  "	WHERE " & _
                                  "		MTW_MED_COST_INFO.HOST_NM = @HOST_NM" & _
                                  "	GROUP BY " & _
                                  "		MTW_MED_COST_INFO.PATIENT_NO, " & _
                                  "		MTW_MED_COST_INFO.HSP_HISTORY_NO, " & _
                                  "		MTW_MED_COST_INFO.CH_NO "

                        Case Enum_SQLSUBID.SQLSUBID_INS_MTI_MED_COST_CH
                            ' Builds each touched admission's leave-number-0 row by summing all
                            ' its MTI_MED_COST rows. DelMedCostPre has already removed the old
                            ' leave-number-0 row of these admissions, so the old admission total
                            ' is not added into the new one.
                            sql = " INSERT INTO " & _
                                  " 	MTI_MED_COST " & _
                                  " SELECT " & _
                                  "		MTI_MED_COST.PATIENT_NO, " & _
                                  "		MTI_MED_COST.HSP_HISTORY_NO, " & _
                                  "		0, " & _
                                  "		SUM(MTI_MED_COST.MED_COST01), " & _
                                  "		SUM(MTI_MED_COST.MED_COST02), " & _
                                  "		SUM(MTI_MED_COST.MED_COST03), " & _
                                  "		SUM(MTI_MED_COST.MED_COST04), " & _
                                  "		SUM(MTI_MED_COST.MED_COST05), " & _
                                  "		SUM(MTI_MED_COST.MED_COST06), " & _
                                  "		SUM(MTI_MED_COST.MED_COST07), " & _
                                  "		SUM(MTI_MED_COST.MED_COST08), " & _
                                  "		SUM(MTI_MED_COST.MED_COST09), " & _
                                  "		SUM(MTI_MED_COST.MED_COST10), " & _
                                  "		SUM(MTI_MED_COST.MED_COST11), " & _
                                  "		SUM(MTI_MED_COST.MED_COST12), " & _
                                  "		SUM(MTI_MED_COST.MED_COST13), " & _
                                  "		SUM(MTI_MED_COST.MED_COST14), " & _
                                  "		SUM(MTI_MED_COST.MED_COST15), " & _
                                  "		SUM(MTI_MED_COST.MED_COST16), " & _
                                  "		SUM(MTI_MED_COST.MED_COST17), " & _
                                  "		SUM(MTI_MED_COST.MED_COST18), " & _
                                  "		SUM(MTI_MED_COST.MED_COST19), " & _
                                  "		SUM(MTI_MED_COST.MED_COST20), " & _
                                  "		SUM(MTI_MED_COST.MED_COST21), " & _
                                  "		SUM(MTI_MED_COST.MED_COST22), " & _
                                  "		SUM(MTI_MED_COST.MED_COST23), " & _
                                  "		SUM(MTI_MED_COST.MED_COST24), " & _
                                  "		SUM(MTI_MED_COST.MED_COST25), " & _
                                  "		SUM(MTI_MED_COST.MED_COST26), " & _
                                  "		SUM(MTI_MED_COST.MED_COST27), " & _
                                  "		SUM(MTI_MED_COST.MED_COST28), " & _
                                  "		SUM(MTI_MED_COST.MED_COST29), " & _
                                  "		SUM(MTI_MED_COST.MED_COST30), " & _
                                  "		SUM(MTI_MED_COST.MED_COST31), " & _
                                  "		SUM(MTI_MED_COST.MED_COST32), " & _
                                  "		SUM(MTI_MED_COST.MED_COST33), " & _
                                  "		SUM(MTI_MED_COST.MED_COST34), " & _
                                  "		SUM(MTI_MED_COST.MED_COST35), " & _
                                  "		SUM(MTI_MED_COST.MED_COST36), " & _
                                  "		SUM(MTI_MED_COST.MED_COST37), " & _
                                  "		SUM(MTI_MED_COST.MED_COST38), " & _
                                  "		SUM(MTI_MED_COST.MED_COST39), " & _
                                  "		SUM(MTI_MED_COST.MED_COST40), " & _
                                  "		SUM(MTI_MED_COST.MED_COST41), " & _
                                  "		SUM(MTI_MED_COST.MED_COST42), " & _
                                  "		SUM(MTI_MED_COST.MED_COST43), " & _
                                  "		SUM(MTI_MED_COST.MED_COST44), " & _
                                  "		SUM(MTI_MED_COST.MED_COST45), " & _
                                  "@DATA_CAPTURE_DT, " & _
                                  "@NEW_REG_DT, " & _
                                  "@LASTUPDUSER_CD, " & _
                                  "@LASTUPD_DT" & _
                                  "	FROM " & _
                                  "		MTI_MED_COST " & _
                                  "	WHERE " & _
                                  "		EXISTS " & _
                                  "			(SELECT " & _
                                  "				MTW_MED_COST_INFO.PATIENT_NO, " & _
                                  "				MTW_MED_COST_INFO.HSP_HISTORY_NO " & _
                                  "			 FROM " & _
                                  "				MTW_MED_COST_INFO " & _
                                  "			 WHERE " & _
                                  "				MTW_MED_COST_INFO.HOST_NM = @HOST_NM" & _
                                  "			 AND " & _
                                  "				MTW_MED_COST_INFO.PATIENT_NO = MTI_MED_COST.PATIENT_NO " & _
                                  "			 AND " & _
                                  "				MTW_MED_COST_INFO.HSP_HISTORY_NO = MTI_MED_COST.HSP_HISTORY_NO " & _
                                  "			) " & _
                                  "	GROUP BY " & _
                                  "		MTI_MED_COST.PATIENT_NO, " & _
                                  "		MTI_MED_COST.HSP_HISTORY_NO "


                        Case Enum_SQLSUBID.SQLSUBID_DEL_MTI_MED_COST_ZERO_HSP
                            ' Deletes admission-level rows of touched admissions when every cost
                            ' column is 0; a NULL in any column fails its "= 0" test, so such a
                            ' row is kept.
                            sql = " DELETE " & _
                                  "	FROM " & _
                                  "		MTI_MED_COST " & _
                                  "	WHERE " & _
                                  "		EXISTS " & _
                                  "			(SELECT " & _
                                  "				MTW_MED_COST_INFO.PATIENT_NO, " & _
                                  "				MTW_MED_COST_INFO.HSP_HISTORY_NO " & _
                                  "			 FROM " & _
                                  "				MTW_MED_COST_INFO " & _
                                  "			 WHERE " & _
                                  "				MTW_MED_COST_INFO.HOST_NM = @HOST_NM" & _
                                  "			 AND " & _
                                  "				MTW_MED_COST_INFO.PATIENT_NO = MTI_MED_COST.PATIENT_NO " & _
                                  "			 AND " & _
                                  "				MTW_MED_COST_INFO.HSP_HISTORY_NO = MTI_MED_COST.HSP_HISTORY_NO " & _
                                  "			 ) " & _
                                  " AND " & _
                                  "		MTI_MED_COST.CH_NO = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST01 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST02 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST03 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST04 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST05 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST06 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST07 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST08 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST09 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST10 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST11 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST12 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST13 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST14 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST15 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST16 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST17 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST18 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST19 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST20 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST21 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST22 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST23 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST24 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST25 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST26 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST27 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST28 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST29 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST30 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST31 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST32 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST33 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST34 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST35 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST36 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST37 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST38 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST39 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST40 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST41 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST42 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST43 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST44 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST45 = 0 "

                        Case Enum_SQLSUBID.SQLSUBID_DEL_MTI_MED_COST_ZERO_CH
                            ' Same all-zero delete for rows matching a work row's patient, history
                            ' and leave number.
                            sql = " DELETE " & _
                                  "	FROM " & _
                                  "		MTI_MED_COST " & _
                                  "	WHERE " & _
                                  "		EXISTS " & _
                                  "			(SELECT " & _
                                  "				MTW_MED_COST_INFO.PATIENT_NO, " & _
                                  "				MTW_MED_COST_INFO.HSP_HISTORY_NO, " & _
                                  "				MTW_MED_COST_INFO.CH_NO " & _
                                  "			 FROM " & _
                                  "				MTW_MED_COST_INFO " & _
                                  "			 WHERE " & _
                                  "				MTW_MED_COST_INFO.HOST_NM = @HOST_NM" & _
                                  "			 AND " & _
                                  "				MTW_MED_COST_INFO.PATIENT_NO = MTI_MED_COST.PATIENT_NO " & _
                                  "			 AND " & _
                                  "				MTW_MED_COST_INFO.HSP_HISTORY_NO = MTI_MED_COST.HSP_HISTORY_NO " & _
                                  "			 AND " & _
                                  "				MTW_MED_COST_INFO.CH_NO = MTI_MED_COST.CH_NO " & _
                                  "			 ) " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST01 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST02 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST03 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST04 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST05 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST06 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST07 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST08 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST09 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST10 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST11 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST12 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST13 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST14 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST15 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST16 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST17 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST18 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST19 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST20 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST21 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST22 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST23 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST24 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST25 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST26 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST27 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST28 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST29 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST30 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST31 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST32 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST33 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST34 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST35 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST36 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST37 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST38 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST39 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST40 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST41 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST42 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST43 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST44 = 0 " & _
                                  " AND " & _
                                  "		MTI_MED_COST.MED_COST45 = 0 "

                        Case Enum_SQLSUBID.SQLSUBID_GET_MTM_MED_COST_ITM
                            ' Item master rows with the given TOTAL_OBJECT_FLG in code order;
                            ' GetSubSQL asks for -1.
                            sql = " SELECT " & _
                                  "		MTM_MED_COST_ITM.MED_COST_CD, " & _
                                  "		MTM_MED_COST_ITM.MED_COST_NM, " & _
                                  "		MTM_MED_COST_ITM.TOTAL_OBJECT_FLG " & _
                                  " FROM " & _
                                  "		MTM_MED_COST_ITM " & _
                                  "	WHERE " & _
                                  "		MTM_MED_COST_ITM.TOTAL_OBJECT_FLG = @TOTAL_OBJECT_FLG" & _
                                  " ORDER BY " & _
                                  "		MTM_MED_COST_ITM.MED_COST_CD "

                        Case Enum_SQLSUBID.SQLSUBID_SEL_MTI_HSP_COST
                            Dim strSQL As String = Nothing

                            ' strSQL receives the item-sum expression, e.g. "
                            ' (MTI_MED_COST.MED_COST01)  +  (MTI_MED_COST.MED_COST03) ", placed in
                            ' the parentheses that become COST.
                            GetSubSQL(strSQL)
                            sql = " SELECT " & _
                                  "		MTI_HSP.PATIENT_NO, " & _
                                  "		MTI_HSP.HSP_HISTORY_NO, " & _
                                  "		0 AS CH_NO, " & _
                                  "		( "
                            sql = sql & strSQL
                            ' CNT is 1 when the admission-level row exists and 0 when the left
                            ' join found none, for instance after DelMedCostZero removed it. Only
                            ' admissions with rows in this host's work table are returned.
                            sql = sql & " ) AS COST, " & _
                                  "		CASE " & _
                                  "			WHEN " & _
                                  "				MTI_MED_COST.PATIENT_NO IS NULL " & _
                                  "					THEN 0 " & _
                                  "					ELSE 1 " & _
                                  "		END AS CNT " & _
                                  "	FROM " & _
                                  "		MTI_HSP " & _
                                  "			LEFT JOIN " & _
                                  "				MTI_MED_COST " & _
                                  "			ON " & _
                                  "				MTI_HSP.PATIENT_NO = MTI_MED_COST.PATIENT_NO " & _
                                  "				AND " & _
                                  "				MTI_HSP.HSP_HISTORY_NO = MTI_MED_COST.HSP_HISTORY_NO " & _
                                  "				AND " & _
                                  "				MTI_MED_COST.CH_NO = 0 " & _
                                  "	WHERE " & _
                                  "		EXISTS " & _
                                  "			(SELECT " & _
                                  "				MTW_MED_COST_INFO.PATIENT_NO, " & _
                                  "				MTW_MED_COST_INFO.HSP_HISTORY_NO " & _
                                  "			 FROM " & _
                                  "		 		MTW_MED_COST_INFO " & _
                                  "			 WHERE " & _
                                  "				MTW_MED_COST_INFO.HOST_NM = @HOST_NM" & _
                                  "			 AND " & _
                                  "		 		MTW_MED_COST_INFO.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                                  "		 	 AND " & _
                                  "		 		MTW_MED_COST_INFO.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                                  "		 	) "

                        Case Enum_SQLSUBID.SQLSUBID_SEL_MTI_CH_COST
                            Dim strSQL As String = Nothing

                            GetSubSQL(strSQL)
                            ' Same as the admission query but per leave period, joined on the
                            ' leave number too.
                            sql = " SELECT " & _
                                  "		MTI_CH.PATIENT_NO, " & _
                                  "		MTI_CH.HSP_HISTORY_NO, " & _
                                  "		MTI_CH.CH_NO, " & _
                                  "		( "
                            sql = sql & strSQL
                            sql = sql & " ) AS COST, " & _
                                  "		CASE " & _
                                  "			WHEN " & _
                                  "				MTI_MED_COST.PATIENT_NO IS NULL " & _
                                  "					THEN 0 " & _
                                  "					ELSE 1 " & _
                                  "		END AS CNT " & _
                                  "	FROM " & _
                                  "		MTI_CH " & _
                                  "			LEFT JOIN " & _
                                  "				MTI_MED_COST " & _
                                  "			ON " & _
                                  "				MTI_CH.PATIENT_NO = MTI_MED_COST.PATIENT_NO " & _
                                  "				AND " & _
                                  "				MTI_CH.HSP_HISTORY_NO = MTI_MED_COST.HSP_HISTORY_NO " & _
                                  "				AND " & _
                                  "				MTI_CH.CH_NO = MTI_MED_COST.CH_NO " & _
                                  "	WHERE " & _
                                  "		EXISTS " & _
                                  "			(SELECT " & _
                                  "				MTW_MED_COST_INFO.PATIENT_NO, " & _
                                  "				MTW_MED_COST_INFO.HSP_HISTORY_NO, " & _
                                  "				MTW_MED_COST_INFO.CH_NO " & _
                                  "			 FROM " & _
                                  "		 		MTW_MED_COST_INFO " & _
                                  "			 WHERE " & _
                                  "				MTW_MED_COST_INFO.HOST_NM = @HOST_NM" & _
                                  "			 AND " & _
                                  "		 		MTW_MED_COST_INFO.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                                  "		 	 AND " & _
                                  "		 		MTW_MED_COST_INFO.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                                  "			 AND " & _
                                  "		 		MTW_MED_COST_INFO.CH_NO = MTI_CH.CH_NO " & _
                                  "		 	) "

                        Case Enum_SQLSUBID.SQLSUBID_UPD_MTI_HSP_COST
                            ' Writes the admission's total, count, capture date and update stamps
                            ' for one patient and history number.
                            sql = " UPDATE " & _
                                  "		MTI_HSP " & _
                                  "	SET " & _
                                  "		MTI_HSP.TOTAL_MED_COST = @TOTAL_MED_COST, " & _
                                  "		MTI_HSP.MED_COST_COUNT = @MED_COST_COUNT ," & _
                                  "		MTI_HSP.DATA_CAPTURE_DT = @DATA_CAPTURE_DT, " & _
                                  "		MTI_HSP.LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                                  "		MTI_HSP.LASTUPD_DT = @LASTUPD_DT" & _
                                  " WHERE " & _
                                  "		MTI_HSP.PATIENT_NO =  @PATIENT_NO" & _
                                  "	AND " & _
                                  "		MTI_HSP.HSP_HISTORY_NO = @HSP_HISTORY_NO"

                        Case Enum_SQLSUBID.SQLSUBID_UPD_MTI_CH_COST
                            ' Same for one leave period, keyed by patient, history and leave
                            ' number.
                            sql = " UPDATE " & _
                                  "		MTI_CH " & _
                                  "	SET " & _
                                  "		MTI_CH.TOTAL_MED_COST = @TOTAL_MED_COST, " & _
                                  "		MTI_CH.MED_COST_COUNT = @MED_COST_COUNT ," & _
                                  "		MTI_CH.DATA_CAPTURE_DT = @DATA_CAPTURE_DT, " & _
                                  "		MTI_CH.LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                                  "		MTI_CH.LASTUPD_DT = @LASTUPD_DT" & _
                                  " WHERE " & _
                                  "		MTI_CH.PATIENT_NO =  @PATIENT_NO" & _
                                  "	AND " & _
                                  "		MTI_CH.HSP_HISTORY_NO = @HSP_HISTORY_NO" & _
                                  "	AND " & _
                                  "		MTI_CH.CH_NO = @CH_NO"

                        Case Enum_SQLSUBID.SQLSUBID_UPD_MIT_HSP_COST_FR_CH
                            ' UPDATE with FROM: the derived table is aliased MTI_CH, hiding the
                            ' base table's name, so MTI_CH.TOTAL_MED_COST and MED_COST_COUNT in
                            ' SET refer to the per-admission sums. Admissions with no MTI_CH rows
                            ' are not joined and keep their values.
                            sql = " UPDATE " & _
                                  "		MTI_HSP " & _
                                  "	SET " & _
                                  "		MTI_HSP.TOTAL_MED_COST = MTI_CH.TOTAL_MED_COST, " & _
                                  "		MTI_HSP.MED_COST_COUNT = " & _
                                  "			CASE " & _
                                  "				WHEN " & _
                                  "					MTI_CH.MED_COST_COUNT > 0 " & _
                                  "						THEN 1 " & _
                                  "						ELSE 0 " & _
                                  "			END, " & _
                                  "		MTI_HSP.LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                                  "		MTI_HSP.LASTUPD_DT = @LASTUPD_DT" & _
                                  "	FROM " & _
                                  "		MTI_HSP " & _
                                  "			INNER JOIN " & _
                                  "				(SELECT " & _
                                  "					MTI_CH.PATIENT_NO, " & _
                                  "					MTI_CH.HSP_HISTORY_NO, " & _
                                  "					SUM(MTI_CH.MED_COST_COUNT) AS MED_COST_COUNT, " & _
                                  "					SUM(MTI_CH.TOTAL_MED_COST) AS TOTAL_MED_COST " & _
                                  "				 FROM " & _
                                  "					MTI_CH " & _
                                  "				 WHERE " & _
                                  "					EXISTS " & _
                                  "						(SELECT " & _
                                  "							MTW_MED_COST_INFO.PATIENT_NO, " & _
                                  "							MTW_MED_COST_INFO.HSP_HISTORY_NO " & _
                                  "						 FROM " & _
                                  "							MTW_MED_COST_INFO " & _
                                  "						 WHERE " & _
                                  "							MTW_MED_COST_INFO.HOST_NM = @HOST_NM" & _
                                  "							AND  " & _
                                  "						MTW_MED_COST_INFO.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                                  "							AND  " & _
                                  "						MTW_MED_COST_INFO.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                                  "						) " & _
                                  "				 GROUP BY " & _
                                  "					MTI_CH.PATIENT_NO, " & _
                                  "					MTI_CH.HSP_HISTORY_NO) AS MTI_CH " & _
                                  "			ON " & _
                                  "				MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                                  "				AND " & _
                                  "				MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO "

                        Case Enum_SQLSUBID.SQLSUBID_DEL_WRK
                            ' Removes this host's work rows.
                            sql = " DELETE " & _
                                  " FROM " & _
                                  "		MTW_MED_COST_INFO " & _
                                  "	WHERE " & _
                                  "		MTW_MED_COST_INFO.HOST_NM = @HOST_NM"

                        Case Enum_SQLSUBID.SQLSUBID_DEL_DETAIL
                            ' Deletes one detail row by its full key.
                            sql = " DELETE" & _
                                  " FROM " & _
                                  "		MTI_MED_COST_DETAILS " & _
                                  "	WHERE " & _
                                  "		MTI_MED_COST_DETAILS.PATIENT_NO = @PATIENT_NO" & _
                                  "	AND " & _
                                  "		MTI_MED_COST_DETAILS.MED_COST_DATE = @MED_COST_DATE" & _
                                  "	AND " & _
                                  "		MTI_MED_COST_DETAILS.SERIAL_NO = @SERIAL_NO"
                    End Select
            End Select

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Builds the expression COST sums: one "(MTI_MED_COST.MED_COSTxx)" term per item with
    ''' TOTAL_OBJECT_FLG -1, joined with +, in item code order. Each MED_COST_CD is appended to the
    ''' column name as is, so the codes must match the column suffixes 01 to 45. An empty item list
    ''' gives " 0 ", making every COST 0.
    ''' </summary>
    Private Sub GetSubSQL(ByRef sql As String)

        log(clsSysMst.logLevel.logDBG, "GetSQL", "SQL文作成（補助版） Start")
        Dim resTable As ArrayList = Nothing

        Try

            resTable = New ArrayList

            Dim intRecCnt As Integer = -1

            ' Uses its own clsDB, so the item master is read outside the caller's transaction each
            ' time GetSQL builds a COST query.
            Using db As New clsDB(clsSysMst.ctlConfigData, False)

                ' sql first carries the item-master query and is reset to Nothing before the
                ' expression is built.
                GetSQL(sql, Enum_PRCID.PRCID_DEL, Enum_SQLSUBID.SQLSUBID_GET_MTM_MED_COST_ITM)
                db.setSQL(sql, False)

                '-- 入力パラメータの設定
                db.setParam("@TOTAL_OBJECT_FLG", clsDB.Enum_dbType.INTEGER)

                '-- 入力パラメータへ値を設定
                db.setVal("@TOTAL_OBJECT_FLG", -1, False)

                intRecCnt = db.execQuery(GetType(datMAX060F010_MTM_MED_COST_ITM_Rec), resTable, False)

                If intRecCnt = -1 Then
                    Exit Sub
                End If

                If resTable.Count > 0 Then
                    Dim strItemNum As String

                    sql = Nothing
                    For intIdx As Integer = 0 To resTable.Count - 1
                        strItemNum = CType(resTable(intIdx), datMAX060F010_MTM_MED_COST_ITM_Rec).MED_COST_CD

                        ' The first term gets no leading +; concatenating onto Nothing acts as
                        ' concatenating onto an empty string in VB.
                        If intIdx > 0 Then
                            sql = sql & " + "
                        End If

                        sql = sql & " (MTI_MED_COST.MED_COST" & strItemNum & ") "

                    Next
                Else
                    sql = " 0 "
                End If

            End Using

        Catch ex As Exception
            Throw
        Finally     '戻り検索結果引き渡し用
            If Not resTable Is Nothing Then
                resTable.Clear()
            End If
            resTable = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' データグリッドで選択された明細の患者番号を取得
    ''' </summary>
    ''' <param name="alPatNo">戻りパラメータ</param>
    ''' <remarks></remarks>
    Private Sub GetPatnoAry(ByRef alPatNo As ArrayList)
        ' Fills alPatNo with the distinct patient numbers of ticked rows, in grid order. Example:
        ' ticked rows for patients A, A and B give A and B. Exclusions are not applied here;
        ' DelData filters with the chkStartStatus result.
        log(clsSysMst.logLevel.logDBG, "GetPatnoAry", "データグリッドで選択された患者番号を取得 Start")

        ' 対象データを抽出
        Try

            For intIdx As Integer = 0 To dgv030MAX060F010.Rows.Count - 1
                With dgv030MAX060F010.Rows(intIdx)
                    If .Cells(Enum_GRIDCOLUMN.COLUMN_CHECK).Value = True OrElse _
                       CBool(.Cells(Enum_GRIDCOLUMN.COLUMN_CHECK).GetEditedFormattedValue(intIdx, DataGridViewDataErrorContexts.Formatting)) Then

                        Dim strPatNo As String = CStr(.Cells(Enum_GRIDCOLUMN.COLUMN_PATIENT_NO).Value)

                        ' IndexOf keeps each patient once, so the rebuild runs once per patient
                        ' however many of their rows are ticked.
                        If alPatNo.IndexOf(strPatNo) < 0 Then
                            alPatNo.Add(strPatNo)
                        End If

                    End If
                End With
            Next

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 画面クリア
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearInput()

        ' Unbinds the grid and empties the ticked-count and row-count labels; the search
        ' conditions are left as they are.
        log(clsSysMst.logLevel.logDBG, "ClearInput", "入力項目クリア Start")

        Try
            dgv030MAX060F010.DataSource = Nothing

            lbl026MAX060F010.Text = Nothing
            lbl028MAX060F010.Text = Nothing

        Catch ex As Exception

            Throw
        End Try

    End Sub

    ''' <summary>
    ''' データグリッドの一括チェック処理
    ''' </summary>
    ''' <param name="flg"></param>
    ''' <remarks></remarks>
    Private Sub DataGridCheck(ByVal flg As Boolean)

        ' Sets the tick cell of every row to flg. The value is written straight into the cell, so
        ' no commit is needed before counting. Does nothing while the grid is unbound.
        log(clsSysMst.logLevel.logDBG, "DataGridCheck", "データグリッド一括チェック処理 Start")

        Try
            Dim drList As DataGridViewRow

            If Not dgv030MAX060F010.DataSource Is Nothing Then

                For Each drList In dgv030MAX060F010.Rows
                    drList.Cells(Enum_GRIDCOLUMN.COLUMN_CHECK).Value = flg
                Next

            End If
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' データグリッドの一括チェック数をカウント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DataGridCheckCounter()

        ' Counts rows whose tick cell's edited formatted value is True, which includes ticks not
        ' yet committed, and shows the count in lbl026 with group separators, e.g. 1234 as
        ' "1,234". With no bound data or no rows the label keeps its text. UpdProc decides from
        ' this label whether anything is ticked.
        log(clsSysMst.logLevel.logDBG, "DataGridCheckCounter", "データグリッド一括チェック数カウント処理 Start")

        Try
            Dim intCnt As Integer = 0

            If Not dgv030MAX060F010.DataSource Is Nothing AndAlso _
                dgv030MAX060F010.Rows.Count > 0 Then

                Dim dr As DataGridViewRow

                For rIDX As Integer = 0 To dgv030MAX060F010.Rows.Count - 1
                    dr = dgv030MAX060F010.Rows(rIDX)

                    If CBool(dr.Cells(Enum_GRIDCOLUMN.COLUMN_CHECK).GetEditedFormattedValue(rIDX, DataGridViewDataErrorContexts.Formatting)) Then
                        intCnt += 1
                    End If
                Next

                lbl026MAX060F010.Text = intCnt.ToString("#,##0")

            End If

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 一覧リスト設定―
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setDataGridView()

        ' Clears the screen, runs the search and binds the result.
        log(clsSysMst.logLevel.logDBG, "setDataGridView", "データグリッドに一覧データセット Start")
        Dim intDataCnt As Integer
        Dim dattbl As DataTable

        Try
            intDataCnt = 0
            ' ClearInput runs first so an empty result leaves no old rows or counts behind.
            ClearInput()

            dattbl = New DataTable
            If dattbl IsNot Nothing Then   ' 一覧に表示中の表は破棄しない

                ' データ取得
                intDataCnt = SelData(dattbl)

                If intDataCnt = -1 Then
                    Exit Sub
                End If

                ' Only a non-empty result is bound; lbl026 starts at 0 because SELECTED is 0 on
                ' every row, and lbl028 shows the row count.
                If intDataCnt > 0 Then
                    'グリットへデータをセット
                    dgv030MAX060F010.DataSource = dattbl

                    '抽出件数
                    lbl026MAX060F010.Text = 0

                    '一覧表示件数
                    lbl028MAX060F010.Text = intDataCnt.ToString("#,##0")

                    dgv030MAX060F010.Select()

                End If
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

#Region "外部処理"

    ''' <summary>
    ''' Handles a value returned from another form. When the key is CST_XCM020F010_CD and the value
    ''' is CST_RUNPROC_NAME, the delete-complete message I0006 is shown; DelData hands this same
    ''' name to nextErrForm when it commits with errors listed.
    ''' </summary>
    Public Overrides Sub rcvData(ByVal ret As XCM.frmBase.Enum_FormReturn, ByVal de As System.Collections.DictionaryEntry)

        log(clsSysMst.logLevel.logDBG, System.Reflection.MethodBase.GetCurrentMethod().Name, "戻り処理 Start")

        Try
            ' 前画面から引き渡されたパラメータ設定
            Select Case de.Key
                Case CST_XCM020F010_CD
                    ' メッセージ表示(I0006)
                    If Not de.Value Is Nothing AndAlso de.Value.ToString = CST_RUNPROC_NAME Then
                        showMsg("I0006", {"削除", Nothing})
                    End If
                Case Else
                    ' 　引渡しデータ　無
            End Select

        Catch ex As Exception
            Throw
        End Try



    End Sub

    ''' <summary>
    ''' ChkData runs first; only then does getSearch capture the control values into cliSearch,
    ''' which setDataGridView's query reads for both its WHERE text and its parameters. An empty
    ''' result shows I0001.
    ''' </summary>
    Protected Overrides Sub SelProc()

        log(clsSysMst.logLevel.logDBG, "SelProc", "検索処理 Start")

        Try
            If ChkData() = True Then
                cliSearch.getSearch(Me)
                setDataGridView()
                If dgv030MAX060F010.RowCount = 0 Then
                    showMsg("I0001", {"検索", Nothing})
                End If

            End If

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Refuses with E0014 when the count label is empty or "0", asks Q0005 with the second button
    ''' as default, then runs DelData. On True it shows I0006 and reruns the search through
    ''' setDataGridView, which reuses the conditions cliSearch last captured instead of reading the
    ''' controls again, so edits to the conditions since the last search are not applied.
    ''' </summary>
    Protected Overrides Sub UpdProc()

        log(clsSysMst.logLevel.logDBG, "UpdProc", "削除処理 Start")

        Try
            ' Recounting first makes the label include ticks not yet committed.
            DataGridCheckCounter()

            If String.IsNullOrEmpty(lbl026MAX060F010.Text) OrElse _
               lbl026MAX060F010.Text = "0" Then
                showMsg("E0014", {"対象", Nothing})
                Exit Sub
            End If

            If confMsg("Q0005", MessageBoxDefaultButton.Button2, {"削除", Nothing}) <> MsgBoxResult.Yes Then
                Exit Sub
            End If

            If DelData() = True Then
                showMsg("I0006", {"削除", Nothing})
                'データクリア
                setDataGridView()
            End If

        Catch ex As Exception
            Throw
        End Try

    End Sub

#Region "キー操作処理制御"

    ''' <summary>
    ''' Ｆ５キー押下処理を行います。
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Function F5KeyProc() As Boolean

        ' F5 runs the same delete as the delete button. It returns True even when UpdProc stops
        ' early; False only after an exception.
        log(clsSysMst.logLevel.logDBG, "F5KeyProc", "Ｆ５キー押下処理 Start")

        Try
            Me.Cursor = Cursors.WaitCursor
            UpdProc()
            F5KeyProc = True

        Catch ex As Exception
            ErrorProc(ex, True)
            Return (False)

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function
    ''' <summary>
    ''' Ｆ１１キー押下処理を行います。
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Function F11KeyProc() As Boolean
        ' F11 runs the same search as the search button, with the same True/False rule as
        ' F5KeyProc.
        log(clsSysMst.logLevel.logDBG, "F11KeyProc", "Ｆ１１キー押下処理 Start")
        Try
            Me.Cursor = Cursors.WaitCursor

            SelProc()
            F11KeyProc = True
        Catch ex As Exception
            ErrorProc(ex, True) '例外発生時処理
            Return (False)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function
#End Region

#End Region


End Class

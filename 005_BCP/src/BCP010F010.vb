''' <summary>
''' Builds a checkbox list of patients, admissions or department stays and hands the grid to
''' BCP010R010 for printing or preview. The display unit comes from the constructor or from the
''' radio buttons. Each unit keeps its own DataTable (pdtPATData, pdtHSPData, pdtCLIData), and
''' SetdgvCol swaps the grid between them and shows only that unit's columns. Rows arrive three
''' ways: a patient number confirmed with Enter or picked on the patient search screen (GetData),
''' rows returned from the detail search screen through Schdt, or keys passed at construction and
''' loaded once in Shown (setInitGridData). New rows are merged in by key with duplicates dropped,
''' and every fetched row starts selected. Loading rows disables the unit radio group, and only the
''' clear-all button enables it again.
''' </summary>
Public Class BCP010F010
    Inherits BCP000F010


#Region "定数定義"
    ''' <summary>
    ''' 列名：選択済み
    ''' </summary>
    ''' <remarks></remarks>
    Private Const COL_SELECTED As String = "c01024BCP010F010"

    ''' <summary>
    ''' 列名：患者番号
    ''' </summary>
    ''' <remarks></remarks>
    Private Const COL_PATIENT_NO As String = "c02024BCP010F010"

    ''' <summary>
    ''' 列名：入退歴番号
    ''' </summary>
    ''' <remarks></remarks>
    Private Const COL_HSP_HISTORY_NO As String = "c03024BCP010F010"

    ''' <summary>
    ''' 列名：科番
    ''' </summary>
    ''' <remarks></remarks>
    Private Const COL_CH_NO As String = "c04024BCP010F010"

    ''' <summary>
    ''' 列名：病歴番号
    ''' </summary>
    ''' <remarks></remarks>
    Private Const COL_BYOREKI_NO As String = "c05024BCP010F010"

    ''' <summary>
    ''' 列名：患者名
    ''' </summary>
    ''' <remarks></remarks>
    Private Const COL_PATIENT_NM As String = "c06024BCP010F010"

    ''' <summary>
    ''' 列名：診療科略称名
    ''' </summary>
    Private Const COL_DEPT_RNM As String = "c07024BCP010F010"

    ''' <summary>
    ''' 列名：病棟略称名
    ''' </summary>
    Private Const COL_WARD_RNM As String = "c08024BCP010F010"

    ''' <summary>
    ''' 列名：入院日
    ''' </summary>
    ''' <remarks></remarks>
    Private Const COL_HSP_DT As String = "c09024BCP010F010"

    ''' <summary>
    ''' 列名：退院日
    ''' </summary>
    ''' <remarks></remarks>
    Private Const COL_OUT_HSP_DT As String = "c10024BCP010F010"

    ''' <summary>
    ''' 列名：貸出期間開始日
    ''' </summary>
    ''' <remarks></remarks>
    Private Const COL_START_DT As String = "c11024BCP010F010"

    ''' <summary>
    ''' 列名：貸出期間終了日
    ''' </summary>
    ''' <remarks></remarks>
    Private Const COL_END_DT As String = "c12024BCP010F010"

    ''' <summary>
    ''' 列名：管理状況名
    ''' </summary>
    ''' <remarks></remarks>
    Private Const COL_MNGSTATUS_NM As String = "c13024BCP010F010"

    ''' <summary>
    ''' 列名：診療科略称名
    ''' </summary>
    Private Const COL_DEPT_RNM2 As String = "c14024BCP010F010"

    ''' <summary>
    ''' 列名：病棟略称名
    ''' </summary>
    Private Const COL_WARD_RNM2 As String = "c15024BCP010F010"

    ''' <summary>
    ''' 列名：入院日
    ''' </summary>
    ''' <remarks></remarks>
    Private Const COL_HSP_DT2 As String = "c16024BCP010F010"

    ''' <summary>
    ''' 列名：退院日
    ''' </summary>
    ''' <remarks></remarks>
    Private Const COL_OUT_HSP_DT2 As String = "c17024BCP010F010"

    ''' <summary>
    ''' 患者検索画面:ID
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CST_SHOW_XSP010F010_ID As String = "XSP010F010"

    ''' <summary>
    ''' 詳細検索画面:ID
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CST_SHOW_BCP010F020_ID As String = "BCP010F020"


#End Region


#Region "変数定義"

    ''' <summary>
    ''' 表示用(患者単位)
    ''' </summary>
    ''' <remarks></remarks>
    Private pdtPATData As DataTable

    ''' <summary>
    ''' 表示用(入退歴単位)
    ''' </summary>
    ''' <remarks></remarks>
    Private pdtHSPData As DataTable

    ''' <summary>
    ''' 表示用(科歴単位)
    ''' </summary>
    ''' <remarks></remarks>
    Private pdtCLIData As DataTable

    ''' <summary>
    ''' 占有フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private pbExclusive As Boolean = False

    ''' <summary>
    ''' BCP010F020に渡すべきデータセット
    ''' </summary>
    ''' <remarks></remarks>
    Friend Schdt As DataTable

    ''' <summary>
    ''' データグリッドのソート用
    ''' </summary>
    ''' <remarks></remarks>
    Private cliGridSort As XSP.clsGridSort

    ''' <summary>
    ''' 表示単位設定リスト
    ''' 0:科歴単位
    ''' 1:入退歴単位
    ''' 2:患者単位
    ''' </summary>
    ''' <remarks></remarks>
    Private dgvTrueList()() As String = Nothing

    ''' <summary>
    ''' Display unit requested at construction: the parameterless constructor sets hsp and the other
    ''' constructor takes it as an argument. Load checks the matching radio button from it, and
    ''' setInitGridData uses it to choose its query and the key columns it requires in pDt. After
    ''' Load, the radio buttons rather than this field decide the unit used by searches and button
    ''' handlers.
    ''' </summary>
    Private pUnit As XCM.clsConst.Enum_LendUnit = Nothing

    ''' <summary>
    ''' Keys handed in by the second constructor, one row per item to load. When it is not Nothing,
    ''' Shown loads those items through setInitGridData; FormClosing disposes it.
    ''' </summary>
    Private pDt As DataTable = Nothing
#End Region


#Region "フォームイベント定義"

    ''' <summary>
    ''' フォームロード処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BCP010F010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        log(XCM.clsSysMst.logLevel.logDBG, "BCP010F010_Load", "フォームを開くイベント START")
        Dim GridStyle As XSP.clsGridStyle
        Try
            ' Created before any child screen can open, because rcvData passes it to setGridData
            ' as the source once the detail search screen returns OK. It is Friend so code outside
            ' this class can fill it; FormClosing disposes it.
            Me.Schdt = New DataTable

            Me.cliGridSort = New XSP.clsGridSort
            ' The three lists are indexed in the order department stay, admission, patient, which
            ' is the order SetdgvCol relies on. Any grid column not named in the current list is
            ' hidden, so the admission list shows HSP_DT and OUT_HSP_DT but not START_DT and
            ' END_DT, while the department-stay list shows the period dates plus the second set of
            ' department, ward and date columns. A new grid column must be added to every list
            ' where it should appear.
            Me.dgvTrueList = {New String() {COL_SELECTED,
                                            COL_PATIENT_NO,
                                            COL_HSP_HISTORY_NO,
                                            COL_CH_NO,
                                            COL_BYOREKI_NO,
                                            COL_PATIENT_NM,
                                            COL_DEPT_RNM,
                                            COL_WARD_RNM,
                                            COL_START_DT,
                                            COL_END_DT,
                                            COL_MNGSTATUS_NM,
                                            COL_DEPT_RNM2,
                                            COL_WARD_RNM2,
                                            COL_HSP_DT2,
                                            COL_OUT_HSP_DT2},
                              New String() {COL_SELECTED,
                                            COL_PATIENT_NO,
                                            COL_HSP_HISTORY_NO,
                                            COL_BYOREKI_NO,
                                            COL_PATIENT_NM,
                                            COL_DEPT_RNM,
                                            COL_WARD_RNM,
                                            COL_HSP_DT,
                                            COL_OUT_HSP_DT,
                                            COL_MNGSTATUS_NM},
                              New String() {COL_SELECTED,
                                            COL_PATIENT_NO,
                                            COL_PATIENT_NM,
                                            COL_MNGSTATUS_NM}}

            GridStyle = New XSP.clsGridStyle

            ' When setStartStatus(True) returns False, pbExclusive is set so that FormClosing
            ' skips delStartStatus, and the form is cancelled before any grid setup runs.
            If setStartStatus(True) = False Then
                '占有フラグON
                pbExclusive = True
                CancelProc()
                Exit Sub
            End If

            ' Checking the radio button here must come before SetdgvCol, because SetdgvCol reads
            ' the unit back through getShowType. A unit not listed leaves every button as the
            ' designer set it.
            Select Case pUnit
                Case XCM.clsConst.Enum_LendUnit.pat
                    Me.rdo011BCP010F010.Checked = True
                Case XCM.clsConst.Enum_LendUnit.hsp
                    Me.rdo012BCP010F010.Checked = True
                Case XCM.clsConst.Enum_LendUnit.cli
                    Me.rdo013BCP010F010.Checked = True
            End Select

            'グリッドヘッダーと行の高さを設定
            Call GridStyle.setGridHeight(Me.dgv024BCP010F010)

            ' With automatic generation off, only the columns defined on the grid appear; extra
            ' query columns such as DEPT_CD or DSPORDER stay in the DataTable without becoming
            ' grid columns.
            Me.dgv024BCP010F010.AutoGenerateColumns = False

            'データグリッドの列情報設定
            Call SetdgvCol()

            ' The header of the BYOREKI_NO column is taken from an environment setting rather than
            ' from the designer, and it is set once here before the first count is shown.
            Me.dgv024BCP010F010.Columns(COL_BYOREKI_NO).HeaderText = XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.ELMID_09)  '20110930
            '選択数/全数を表示
            Call updDisplayCount(COL_SELECTED, Me.dgv024BCP010F010, lbl020BCP010F010, lbl022BCP010F010)
        Catch ex As Exception
            ' Any failure during setup is reported and the form is then cancelled, so the screen
            ' does not stay open half-initialised.
            ErrorProc(ex, True)
            CancelProc()
        Finally
            GridStyle = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' フォームロード後処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BCP010F010_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        log(XCM.clsSysMst.logLevel.logDBG, "BCP010F010_Shown", "フォームを開いた後のイベント START")
        Try
            ' Focus goes to the patient number box, where Enter runs a search through EnterProc.
            Me.msk008BCP010F010.Select()
            If pDt IsNot Nothing Then
                ' DoEvents lets the just-shown form finish painting before setInitGridData runs
                ' one query per key row; that load happens only when keys were passed in pDt.
                Application.DoEvents()
                Call setInitGridData()
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
            CancelProc()
        End Try
    End Sub

    ''' <summary>
    ''' クローズイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BCP010F010_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        log(XCM.clsSysMst.logLevel.logDBG, "BCP010F010_FormClosing", "フォームを閉じる時のイベント START")
        Try
            ' delStartStatus is skipped only when Load set pbExclusive, that is when
            ' setStartStatus(True) had returned False. The work rows are deleted in both cases.
            If Me.pbExclusive = False Then
                '起動状態解除
                Call delStartStatus()
            End If
            ' ワーク削除処理
            Call delWork()
        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            Try
                ' The owner is told this form is closing and is brought back; the cast assumes the
                ' owner derives from XCM.frmBase, and any failure here is reported without
                ' stopping the cleanup that follows.
                If Me.Owner Is Nothing = False Then
                    setCloseFlg()
                    CType(Me.Owner, XCM.frmBase).backForm(False)
                End If
            Catch ex As Exception
                ErrorProc(ex, True)
            End Try

            ' All releases sit in Finally, so the tables are disposed even when delWork or
            ' delStartStatus throws.
            If Me.Schdt Is Nothing = False Then
                Me.Schdt.Dispose()
                Me.Schdt = Nothing
            End If

            Me.cliGridSort = Nothing

            Me.dgvTrueList = Nothing

            If pDt IsNot Nothing Then
                pDt.Dispose()
                pDt = Nothing
            End If

            ' The grid's source is normally the same object as one of the three unit tables; it is
            ' unbound here before those fields are disposed in turn.
            If Me.dgv024BCP010F010.DataSource Is Nothing = False Then
                CType(Me.dgv024BCP010F010.DataSource, DataTable).Dispose()
                Me.dgv024BCP010F010.DataSource = Nothing
            End If
            If Me.pdtPATData Is Nothing = False Then
                Me.pdtPATData.Dispose()
            End If

            If Me.pdtHSPData Is Nothing = False Then
                Me.pdtHSPData.Dispose()
            End If

            If Me.pdtCLIData Is Nothing = False Then
                Me.pdtCLIData.Dispose()
            End If
            Me.pdtPATData = Nothing
            Me.pdtHSPData = Nothing
            Me.pdtCLIData = Nothing
        End Try
    End Sub

#End Region

#Region "ボタンイベント定義"
    ''' <summary>
    ''' 全選択ボタンクリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn015BCP010F010_Click(sender As System.Object, e As System.EventArgs) Handles btn015BCP010F010.Click
        log(XCM.clsSysMst.logLevel.logDBG, "btn015BCP010F010_Click", "全選択ボタンクリックイベント START")
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Every grid row is marked, whatever the unit, and the counts are then recomputed from
            ' the cells.
            For Each wRow As DataGridViewRow In dgv024BCP010F010.Rows
                wRow.Cells(COL_SELECTED).Value = XCM.clsConst.Enum_CheckBox_Flg.Checked
            Next

            '選択数/全数を表示
            Call updDisplayCount(COL_SELECTED, Me.dgv024BCP010F010, lbl020BCP010F010, lbl022BCP010F010)
        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 全解除ボタンクリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn016BCP010F010_Click(sender As System.Object, e As System.EventArgs) Handles btn016BCP010F010.Click
        log(XCM.clsSysMst.logLevel.logDBG, "btn016BCP010F010_Click", "全解除ボタンクリックイベント START")
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Same loop as select-all but with Non_Checked; rows stay in the list, only their
            ' marks change.
            For Each wRow As DataGridViewRow In dgv024BCP010F010.Rows
                wRow.Cells(COL_SELECTED).Value = XCM.clsConst.Enum_CheckBox_Flg.Non_Checked
            Next

            '選択数/全数を表示
            Call updDisplayCount(COL_SELECTED, Me.dgv024BCP010F010, lbl020BCP010F010, lbl022BCP010F010)
        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 選択外クリアボタンクリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn017BCP010F010_Click(sender As System.Object, e As System.EventArgs) Handles btn017BCP010F010.Click
        log(XCM.clsSysMst.logLevel.logDBG, "btn017BCP010F010_Click", "選択外クリアボタンクリックイベント START")
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Only the table of the current unit is trimmed; the other units' tables keep all
            ' their rows. DelUnSelectRow edits the table in place and returns it, so the
            ' reassignment and rebinding refresh the grid with the remaining rows. Nothing happens
            ' for a unit whose table was never loaded.
            Dim m_Execution As XCM.clsConst.Enum_LendUnit = getShowType()
            Select Case m_Execution
                Case XCM.clsConst.Enum_LendUnit.pat
                    If Me.pdtPATData Is Nothing = False Then
                        Me.pdtPATData = Me.DelUnSelectRow(Me.pdtPATData) 'DataTableのRowをCopy
                        Me.dgv024BCP010F010.DataSource = Me.pdtPATData
                    End If
                Case XCM.clsConst.Enum_LendUnit.hsp
                    If Me.pdtHSPData Is Nothing = False Then
                        Me.pdtHSPData = Me.DelUnSelectRow(Me.pdtHSPData) 'DataTableのRowをCopy
                        Me.dgv024BCP010F010.DataSource = Me.pdtHSPData
                    End If
                Case XCM.clsConst.Enum_LendUnit.cli
                    If Me.pdtCLIData Is Nothing = False Then
                        Me.pdtCLIData = Me.DelUnSelectRow(Me.pdtCLIData) 'DataTableのRowをCopy
                        Me.dgv024BCP010F010.DataSource = Me.pdtCLIData
                    End If
            End Select
            '選択数/全数を表示
            Call updDisplayCount(COL_SELECTED, dgv024BCP010F010, lbl020BCP010F010, lbl022BCP010F010)
        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 全クリアボタンクリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn018BCP010F010_Click(sender As System.Object, e As System.EventArgs) Handles btn018BCP010F010.Click
        log(XCM.clsSysMst.logLevel.logDBG, "btn018BCP010F010_Click", "全クリアボタンクリックイベント START")
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The cast runs before the check; CType of Nothing gives Nothing, and the check then
            ' skips the clear when no table is bound. Because the bound table is the same object
            ' kept in the unit's field, clearing its rows empties that stored table too, so the
            ' next search starts from an empty list.
            Dim dtData As DataTable = CType(Me.dgv024BCP010F010.DataSource, DataTable)
            If Me.dgv024BCP010F010.DataSource Is Nothing = False Then
                dtData.Rows.Clear() 'DataTableのRowを全てClear
                Me.dgv024BCP010F010.DataSource = dtData
                Call updDisplayCount(COL_SELECTED, Me.dgv024BCP010F010, lbl020BCP010F010, lbl022BCP010F010)
            End If

            '表示単位を変更可能にする。
            Me.grp014BCP010F010.Enabled = True

        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 初回入院のみボタンクリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn019BCP010F010_Click(sender As System.Object, e As System.EventArgs) Handles btn019BCP010F010.Click
        log(XCM.clsSysMst.logLevel.logDBG, "btn019BCP010F010_Click", "初回入院のみボタンクリックイベント START")
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Patient-unit rows carry no admission number, and SetdgvCol disables this button for
            ' that unit, so only the admission and department-stay units are handled. In admission
            ' unit a row ends selected exactly when its HSP_HISTORY_NO is 1, and every other row
            ' is cleared.
            Select Case Me.getShowType()
                Case XCM.clsConst.Enum_LendUnit.hsp
                    For Each wRow As DataGridViewRow In dgv024BCP010F010.Rows
                        If wRow.Cells(COL_HSP_HISTORY_NO).Value = 1 Then
                            wRow.Cells(COL_SELECTED).Value = XCM.clsConst.Enum_CheckBox_Flg.Checked
                        Else
                            wRow.Cells(COL_SELECTED).Value = XCM.clsConst.Enum_CheckBox_Flg.Non_Checked
                        End If
                    Next
                Case XCM.clsConst.Enum_LendUnit.cli
                    For Each wRow As DataGridViewRow In dgv024BCP010F010.Rows
                        ' In department-stay unit both numbers must be 1: with rows (1,1), (1,2)
                        ' and (2,1) given as (HSP_HISTORY_NO, CH_NO), only (1,1) stays selected
                        ' and the other two are cleared. The comparisons rely on late binding to
                        ' compare the cell objects with the number 1.
                        If wRow.Cells(COL_HSP_HISTORY_NO).Value = 1 AndAlso _
                           wRow.Cells(COL_CH_NO).Value = 1 Then
                            wRow.Cells(COL_SELECTED).Value = XCM.clsConst.Enum_CheckBox_Flg.Checked
                        Else
                            wRow.Cells(COL_SELECTED).Value = XCM.clsConst.Enum_CheckBox_Flg.Non_Checked
                        End If
                    Next
            End Select
            '選択数/全数を表示
            Call updDisplayCount(COL_SELECTED, dgv024BCP010F010, lbl020BCP010F010, lbl022BCP010F010)
        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 患者番号ボタンクリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn007BCP010F010_Click(sender As System.Object, e As System.EventArgs) Handles btn007BCP010F010.Click
        log(XCM.clsSysMst.logLevel.logDBG, "btn007BCP010F010_Click", "患者番号ボタンクリックイベント START")
        Try
            ' Same path as the F1 key; the chosen patient comes back through rcvData.
            Call Me.showPatient()
        Catch ex As Exception
            Call ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 詳細検索画面遷移 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn010BCP010F010_Click(sender As System.Object, e As System.EventArgs) Handles btn010BCP010F010.Click
        log(XCM.clsSysMst.logLevel.logDBG, "btn010BCP010F010_Click", "詳細検索ボタンクリックイベント START")
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The detail search screen is created with the current unit; its result returns
            ' through rcvData under CST_SHOW_BCP010F020_ID and is merged from Schdt.
            Dim frmSecendDisplay As New BCP010F020(Me.getShowType())
            Call nextForm(frmSecendDisplay)
        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 印刷ボタン処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnPrnClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn006BCP010F010.Click, btn005BCP010F010.Click '印刷ボタン、ﾌﾟﾚﾋﾞｭｰボタンクリック
        ' The log entry names the method and the clicked button; sender.name is resolved by late
        ' binding because sender is typed as Object.
        log(XCM.clsSysMst.logLevel.logDBG, String.Format("{0}({1})", System.Reflection.MethodBase.GetCurrentMethod.Name, sender.name), "印刷ボタン START")
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Nothing is built unless the bound table has at least one row whose SELECTED equals
            ' Checked, as tested by chkGridCnt.
            If chkGridCnt() = False Then
                Call showMsg("E0005")
                Exit Sub
            End If
            ' One handler serves both buttons; the second argument is True only when the click
            ' came from btn006BCP010F010. The report also receives the current unit, the grid
            ' itself and the two numeric-box values converted to Int32, and the Using block
            ' disposes it whether or not exeReport throws. The result of exeReport is not acted
            ' on.
            Using Report As New BCP010R010(Me,
                                           sender.name.Equals(btn006BCP010F010.Name),
                                           Me.getShowType(),
                                           Me.dgv024BCP010F010,
                                           System.Convert.ToInt32(nud002BCP010F010.Value),
                                           System.Convert.ToInt32(nud004BCP010F010.Value))
                '登録
                If Report.exeReport() = True Then
                End If
            End Using
        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "その他イベント定義"

    ''' <summary>
    ''' 表示単位ラジオボタンクリック ｲﾍﾞﾝﾄ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdoShowType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo011BCP010F010.Click, rdo012BCP010F010.Click, rdo013BCP010F010.Click
        log(XCM.clsSysMst.logLevel.logDBG, "rdoShowType_Click", "表示単位ラジオボタンクリック時イベント START")
        Try
            Me.Cursor = Cursors.WaitCursor

            ' SetdgvCol rebinds the grid to the stored table of the newly chosen unit and resets
            ' column visibility and counts, so switching units never mixes rows and each unit's
            ' list is still there when switching back.
            Call SetdgvCol()

            Me.msk008BCP010F010.Focus()


        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "datagridイベント定義"

    ''' <summary>
    ''' DataGridViewでコミットを促し、選択列が変更された場合に正しい件数を表示します。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv024BCP010F010_CellContentClick(sender As System.Object, _
                            e As System.Windows.Forms.DataGridViewCellEventArgs) _
     Handles dgv024BCP010F010.CellContentClick
        log(XCM.clsSysMst.logLevel.logDBG, "dgv024BCP010F010_CellContentClick", "セルコンテンツクリックイベント START")
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Clicks on the header row arrive with RowIndex -1 and are ignored.
            If e.RowIndex > -1 Then
                Dim dgv As DataGridView
                dgv = CType(sender, DataGridView)

                ' A checkbox change stays in the editing control until committed; committing here
                ' puts the new value in the cell so updDisplayCount counts it straight away.
                ' Clicks on other columns change nothing.
                If dgv.Columns(e.ColumnIndex).Name = COL_SELECTED Then
                    dgv.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)

                    '選択数/全数を表示
                    Call updDisplayCount(COL_SELECTED, CType(sender, DataGridView), Me.lbl020BCP010F010, Me.lbl022BCP010F010)
                End If

                dgv = Nothing
            End If
        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 一覧マウスアップエベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv024BCP010F010_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv024BCP010F010.MouseUp
        log(XCM.clsSysMst.logLevel.logDBG, System.Reflection.MethodBase.GetCurrentMethod.Name, "グリットマウスアップ START")
        Try
            Dim dgv As DataGridView

            dgv = CType(sender, DataGridView)
            ' An empty grid is left before CurrentCell is read.
            If dgv.Rows.Count = 0 Then
                Exit Sub
            End If

            ' The commit runs only when the current cell is in the selection column and still
            ' holds an uncommitted edit, so the counts match what the user sees.
            If dgv.Columns(dgv.CurrentCell.ColumnIndex).Name = COL_SELECTED AndAlso _
               dgv.IsCurrentCellDirty = True Then
                dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)

                '選択数/全数を表示
                Call updDisplayCount(COL_SELECTED, CType(sender, DataGridView), Me.lbl020BCP010F010, Me.lbl022BCP010F010)
            End If

            dgv = Nothing

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 一覧のカラムヘッダークリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv024BCP010F010_ColumnHeaderMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv024BCP010F010.ColumnHeaderMouseClick
        log(XCM.clsSysMst.logLevel.logDBG, "dgv024BCP010F010_ColumnHeaderMouseClick", "一覧ヘッダクリック START")
        Dim alSel As ArrayList = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Column 0 and any column bound to SELECTED do not sort.
            If e.ColumnIndex > 0 AndAlso Me.dgv024BCP010F010.Columns(e.ColumnIndex).DataPropertyName <> "SELECTED" Then
                alSel = New ArrayList

                'ソート条件をセット
                Call setGridSortCriteria()

                ' If a composite rule exists for the column's DataPropertyName its keys are used;
                ' otherwise the column sorts on its own value, ascending. Example: a column bound
                ' to WARD_RNM sorts by DSPORDER, then WARD_CD, then the SORT_SEQ appended below.
                If Me.cliGridSort.getItm(Me.dgv024BCP010F010.Columns(e.ColumnIndex).DataPropertyName) Is Nothing = False Then
                    For Each wColl As DictionaryEntry In Me.cliGridSort.getItm(Me.dgv024BCP010F010.Columns(e.ColumnIndex).DataPropertyName)
                        alSel.Add(wColl)
                    Next
                Else
                    alSel.Add(New DictionaryEntry(Me.dgv024BCP010F010.Columns(e.ColumnIndex).DataPropertyName, XSP.clsGridSort.Enum_SortType.Asc))
                End If
                ' A fresh sorter replaces the old one, so rules from earlier clicks do not carry
                ' over. When the grid has a SORT_SEQ column, that row number from the query is
                ' added last as the tie-breaker for rows with equal keys.
                Me.cliGridSort = New XSP.clsGridSort
                If Me.dgv024BCP010F010.Columns.Contains("SORT_SEQ") = True Then
                    alSel.Add(New DictionaryEntry("SORT_SEQ", XSP.clsGridSort.Enum_SortType.Asc))
                End If
                ' The rule is stored under the column's Name, not its DataPropertyName, and
                ' SortRow is asked for the same Name.
                Me.cliGridSort.Add(Me.dgv024BCP010F010.Columns(e.ColumnIndex).Name, alSel)

                Me.cliGridSort.SortRow(Me.dgv024BCP010F010, Me.dgv024BCP010F010.Columns(e.ColumnIndex).Name, e.ColumnIndex)

                With Me.dgv024BCP010F010
                    If .Rows.Count > 0 Then
                        ' After sorting, the first cell becomes current and the view scrolls to
                        ' the top so the current cell is on screen.
                        .CurrentCell = .Rows(0).Cells(0) '選択セル制御
                        .FirstDisplayedScrollingRowIndex = 0 'カレントセル非表示不具合対応
                        .Select()
                    End If
                End With
            End If
        Catch ex As Exception
            Call ErrorProc(ex, True)
        Finally
            If alSel Is Nothing = False Then
                alSel.Clear()
            End If
            alSel = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "サブルーチン定義"

    ''' <summary>
    ''' ワーク削除
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub delWork()
        'BTW_PRINT_TABLEから、自端末のデータを削除
        log(XCM.clsSysMst.logLevel.logDBG, "delWork", "ワークデータの削除 START")
        Try
            ' The connection comes from the shared configuration and is closed by Using even when
            ' the delete fails; the exception then reaches FormClosing.
            Using db As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                With db
                    ' Removes only this terminal's rows from BTW_PRINT_TABLE, matching HOST_NM
                    ' against XCM.clsConst.CST_HOST_NM, which is bound as a parameter rather than
                    ' pasted into the SQL.
                    .setSQL("DELETE FROM BTW_PRINT_TABLE WHERE (HOST_NM = @HOST_NM) ", False)
                    .setParam("@HOST_NM", XCM.clsDB.Enum_dbType.STRING)
                    .setVal("@HOST_NM", XCM.clsConst.CST_HOST_NM)

                    .execNonQuery()
                End With
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 患者検索画面遷移
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub showPatient()
        log(XCM.clsSysMst.logLevel.logDBG, "showPatient", "患者検索画面遷移 START")
        Try
            ' The patient search screen is opened with this screen's return ID and the name of the
            ' patient number box; rcvData later puts the chosen number into that box and searches.
            Dim nextForm As New XSP.XSP010F010(CST_SHOW_XSP010F010_ID, Me.msk008BCP010F010.Name, XSP.XSP010F010.Enum_XSP010F010_Prd.Normal)
            Call Me.nextForm(nextForm)
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' データグリッドにデータをセットする
    ''' </summary>
    ''' <param name="srcDT">データソース="Nothing"の場合DBより取得</param>
    ''' <param name="srcFlg">オリジナルフラグ=Trueの場合新データであればTure</param>
    ''' <remarks></remarks>
    Private Sub setGridData(Optional ByVal srcDT As DataTable = Nothing,
                            Optional ByVal srcFlg As Boolean = True)
        log(XCM.clsSysMst.logLevel.logDBG, "setGridData", "データ表示処理 START")
        Dim dt As New DataTable
        Dim ShowType As XCM.clsConst.Enum_LendUnit

        Try
            Me.Cursor = Cursors.WaitCursor
            ShowType = Me.getShowType()
            ' With srcFlg True the input is checked and the typed patient number is queried for
            ' the current unit; with srcFlg False a copy of srcDT is merged instead, so the
            ' caller's table, such as Schdt, is left unchanged.
            If srcFlg = True Then
                ' ValidateChildren runs pending validation on the input controls so ChkInput reads
                ' the committed patient number. When ChkInput fails, the error form has already
                ' been shown and the list is not touched.
                Call Me.ValidateChildren()
                If Me.ChkInput() = False Then
                    Exit Sub
                Else
                    dt = Me.GetData(ShowType)
                End If
            Else
                dt = srcDT.Copy
            End If

            ' The Using disposes the fetched or copied table once it has been merged.
            Using fdt As DataTable = dt
                If fdt IsNot Nothing AndAlso
                    fdt.Rows.Count > 0 Then
                    ' Rows merge into the current unit's stored table and the grid is rebound to
                    ' the result. Example: 3 rows shown, a search returns 2 of which 1 is already
                    ' listed, so the grid shows 4 rows with the new one on top.
                    Select Case ShowType
                        Case XCM.clsConst.Enum_LendUnit.pat
                            Me.pdtPATData = Me.mergeDataTable(Me.pdtPATData, fdt, ShowType)
                            Me.dgv024BCP010F010.DataSource = Me.pdtPATData
                        Case XCM.clsConst.Enum_LendUnit.hsp
                            Me.pdtHSPData = Me.mergeDataTable(Me.pdtHSPData, fdt, ShowType)
                            Me.dgv024BCP010F010.DataSource = Me.pdtHSPData
                        Case XCM.clsConst.Enum_LendUnit.cli
                            Me.pdtCLIData = Me.mergeDataTable(Me.pdtCLIData, fdt, ShowType)
                            Me.dgv024BCP010F010.DataSource = Me.pdtCLIData
                    End Select

                    If Me.dgv024BCP010F010.DataSource Is Nothing = False AndAlso
                        DirectCast(Me.dgv024BCP010F010.DataSource, DataTable).Rows.Count > 0 Then
                        Me.grp014BCP010F010.Enabled = False
                    End If

                    ' The unit group is disabled whenever the search returned rows, even when
                    ' every one of them was a duplicate.
                    Me.grp014BCP010F010.Enabled = False 'データが入った場合は初期表示を使用不可に
                    '選択数/全数を表示
                    Call updDisplayCount(COL_SELECTED, dgv024BCP010F010, lbl020BCP010F010, lbl022BCP010F010)
                Else
                    ' A search that returns no rows shows a message and leaves the list unchanged.
                    Call showMsg("E0010")
                End If
            End Using

            'フォーカス設定
            Me.msk008BCP010F010.Text = String.Empty
            ' The box is cleared and refocused for the next patient number after both a found and
            ' an empty search; a failed input check exits before this, so the entered text stays.
            Me.msk008BCP010F010.Select()

        Catch ex As Exception
            Throw

        Finally
            Me.Cursor = Cursors.Default
            dt = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 対象データ取得
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Function GetData(ByVal ShowType As XCM.clsConst.Enum_LendUnit) As DataTable
        log(XCM.clsSysMst.logLevel.logDBG, "getData", "対象データ取得 START")
        Dim dt As New DataTable
        Try
            Using db As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                ' Each unit has its own query. All three set SELECTED from a parameter equal to
                ' Checked so every fetched row starts selected, number rows in ascending key order
                ' as SORT_SEQ, and look up the management status through the MTI_LENDITM row at
                ' the unit's level joined to MTM_LENDITEM_MNGSTATUS for the KS item code. The
                ' patient query uses the MTI_LENDITM row whose HSP_HISTORY_NO and CH_NO are both
                ' 0.
                Select Case ShowType
                    Case XCM.clsConst.Enum_LendUnit.pat
                        With db
                            .setSQLDa(" SELECT @SELECTED AS SELECTED        " &
                                      ", ROW_NUMBER() OVER(ORDER BY XTI_BASICINFO.PATIENT_NO) AS SORT_SEQ        " &
                                      ", XTI_BASICINFO.PATIENT_NO        " &
                                      ", XTI_BASICINFO.PATIENT_NM        " &
                                      ", MTM_LENDITEM_MNGSTATUS.MNGSTATUS_NM   " &
                                      "FROM  XTI_BASICINFO         " &
                                      "LEFT JOIN MTI_LENDITM           " &
                                      "ON XTI_BASICINFO.PATIENT_NO        =  MTI_LENDITM.PATIENT_NO          " &
                                      "AND                        0        =  MTI_LENDITM.HSP_HISTORY_NO          " &
                                      "AND                        0        =  MTI_LENDITM.CH_NO         " &
                                      "LEFT JOIN MTM_LENDITEM_MNGSTATUS           " &
                                      "ON @LENDITEM_CD          =  MTM_LENDITEM_MNGSTATUS.LENDITEM_CD          " &
                                      "AND MTI_LENDITM.RECORD_MNGSTATUS_CD =  MTM_LENDITEM_MNGSTATUS.MNGSTATUS_CD  " &
                                      "WHERE XTI_BASICINFO.PATIENT_NO              =@PATIENT_NO  " &
                                      "ORDER BY XTI_BASICINFO.PATIENT_NO" _
                                    , False)
                        End With
                    ' Admission unit: one row per MTI_HSP admission of the patient, newest history
                    ' number first, with dates returned as yyyy/mm/dd text by style 111 and the
                    ' status taken from the MTI_LENDITM row with CH_NO 0. The {0} slot is filled
                    ' with an empty string, so only the patient filter applies; setInitGridData
                    ' fills the same slot with extra conditions.
                    Case XCM.clsConst.Enum_LendUnit.hsp
                        With db
                            .setSQLDa(String.Format(" SELECT @SELECTED AS SELECTED        " &
                                                   ", ROW_NUMBER() OVER(ORDER BY MTI_HSP.PATIENT_NO,MTI_HSP.HSP_HISTORY_NO) AS SORT_SEQ        " &
                                                   ", MTI_HSP.PATIENT_NO        " &
                                                   ", MTI_HSP.HSP_HISTORY_NO        " &
                                                   ", MTI_HSP.BYOREKI_NO        " &
                                                   ", XTI_BASICINFO.PATIENT_NM        " &
                                                   ", MTI_HSP.DEPT_CD        " &
                                                   ", MTM_DEPT.DEPT_RNM        " &
                                                   ", MTM_WARD.WARD_CD        " &
                                                   ", MTM_WARD.WARD_RNM        " &
                                                   ", MTM_WARD.DSPORDER        " &
                                                   ", CONVERT(VARCHAR,MTI_HSP.HSP_DT,111) AS HSP_DT        " &
                                                   ", CONVERT(VARCHAR,MTI_HSP.OUT_HSP_DT,111) AS OUT_HSP_DT        " &
                                                   ", MTM_LENDITEM_MNGSTATUS.MNGSTATUS_NM   " &
                                                   "FROM MTI_HSP        " &
                                                   "LEFT JOIN XTI_BASICINFO          " &
                                                   "ON MTI_HSP.PATIENT_NO               = XTI_BASICINFO.PATIENT_NO        " &
                                                   "LEFT JOIN MTI_LENDITM          " &
                                                   "ON MTI_HSP.PATIENT_NO               = MTI_LENDITM.PATIENT_NO         " &
                                                   "AND MTI_HSP.HSP_HISTORY_NO           = MTI_LENDITM.HSP_HISTORY_NO         " &
                                                   "AND                      0           = MTI_LENDITM.CH_NO        " &
                                                   "LEFT JOIN MTM_DEPT          " &
                                                   "ON MTI_HSP.DEPT_CD                  = MTM_DEPT.DEPT_CD        " &
                                                   "LEFT JOIN MTM_WARD          " &
                                                   "ON MTI_HSP.WARD_CD                  = MTM_WARD.WARD_CD        " &
                                                   "LEFT JOIN MTM_LENDITEM_MNGSTATUS          " &
                                                   "ON @LENDITEM_CD           = MTM_LENDITEM_MNGSTATUS.LENDITEM_CD         " &
                                                   "AND MTI_LENDITM.RECORD_MNGSTATUS_CD  = MTM_LENDITEM_MNGSTATUS.MNGSTATUS_CD  " &
                                                   "WHERE MTI_HSP.PATIENT_NO                    = @PATIENT_NO {0}  " &
                                                   "ORDER BY MTI_HSP.PATIENT_NO        ,  MTI_HSP.HSP_HISTORY_NO DESC", String.Empty) _
                                    , False)
                        End With
                    ' Department-stay unit: one row per MTI_CH stay, newest admission and stay
                    ' first. It returns the department and ward names of the stay and, under
                    ' DEPT_RNM_M and WARD_RNM_M, those of its admission, with admission dates kept
                    ' as date values rather than text.
                    Case XCM.clsConst.Enum_LendUnit.cli
                        With db
                            .setSQLDa(String.Format(" SELECT @SELECTED AS SELECTED        " &
                                                   ", ROW_NUMBER() OVER(ORDER BY MTI_CH.PATIENT_NO,MTI_CH.HSP_HISTORY_NO,MTI_CH.CH_NO) AS SORT_SEQ        " &
                                                   ", MTI_CH.PATIENT_NO        " &
                                                   ", MTI_CH.HSP_HISTORY_NO        " &
                                                   ", MTI_CH.CH_NO        " &
                                                   ", MTI_HSP.BYOREKI_NO        " &
                                                   ", XTI_BASICINFO.PATIENT_NM        " &
                                                   ", MTI_CH.DEPT_CD        " &
                                                   ", MTM_DEPT.DEPT_RNM        " &
                                                   ", MTM_WARD.WARD_CD        " &
                                                   ", MTM_WARD.WARD_RNM        " &
                                                   ", MTM_WARD.DSPORDER        " &
                                                   ", MTI_CH.START_DT        " &
                                                   ", MTI_CH.END_DT        " &
                                                   ", MTM_LENDITEM_MNGSTATUS.MNGSTATUS_NM        " &
                                                   ", MTM_DEPT_M.DEPT_RNM As DEPT_RNM_M        " &
                                                   ", MTM_WARD_M.WARD_RNM As WARD_RNM_M        " &
                                                   ", MTI_HSP.HSP_DT        " &
                                                   ", MTI_HSP.OUT_HSP_DT  " &
                                                   "FROM  MTI_CH        " &
                                                   "LEFT JOIN XTI_BASICINFO          " &
                                                   "ON MTI_CH.PATIENT_NO                = XTI_BASICINFO.PATIENT_NO        " &
                                                   "LEFT JOIN MTI_HSP          " &
                                                   "ON MTI_CH.PATIENT_NO                = MTI_HSP.PATIENT_NO         " &
                                                   "AND MTI_CH.HSP_HISTORY_NO            = MTI_HSP.HSP_HISTORY_NO        " &
                                                   "LEFT JOIN MTI_LENDITM          " &
                                                   "ON MTI_CH.PATIENT_NO                = MTI_LENDITM.PATIENT_NO         " &
                                                   "AND MTI_CH.HSP_HISTORY_NO            = MTI_LENDITM.HSP_HISTORY_NO         " &
                                                   "AND MTI_CH.CH_NO                     = MTI_LENDITM.CH_NO        " &
                                                   "LEFT JOIN MTM_DEPT          " &
                                                   "ON MTI_CH.DEPT_CD                   = MTM_DEPT.DEPT_CD        " &
                                                   "LEFT JOIN MTM_WARD          " &
                                                   "ON MTI_CH.WARD_CD                   = MTM_WARD.WARD_CD        " &
                                                   "LEFT JOIN MTM_LENDITEM_MNGSTATUS          " &
                                                   "ON @LENDITEM_CD           = MTM_LENDITEM_MNGSTATUS.LENDITEM_CD         " &
                                                   "AND MTI_LENDITM.RECORD_MNGSTATUS_CD  = MTM_LENDITEM_MNGSTATUS.MNGSTATUS_CD        " &
                                                   "LEFT JOIN MTM_WARD AS MTM_WARD_M          " &
                                                   "ON MTI_HSP.WARD_CD                  = MTM_WARD_M.WARD_CD        " &
                                                   "LEFT JOIN MTM_DEPT AS MTM_DEPT_M          " &
                                                   "ON MTI_HSP.DEPT_CD                  = MTM_DEPT_M.DEPT_CD " &
                                                   "WHERE  MTI_CH.PATIENT_NO                     = @PATIENT_NO {0} " &
                                                   "ORDER  BY MTI_CH.PATIENT_NO         " &
                                                   ", MTI_CH.HSP_HISTORY_NO DESC         " &
                                                   ", MTI_CH.CH_NO DESC", String.Empty) _
                                     , False)
                        End With
                End Select

                ' Parameters are declared after the SQL is chosen, for every unit. The patient
                ' number is read straight from the box, so all three queries filter on the typed
                ' number.
                Call db.setParamDa("@PATIENT_NO", XCM.clsDB.Enum_dbType.STRING)
                Call db.setParamDa("@SELECTED", XCM.clsDB.Enum_dbType.INTEGER)
                Call db.setParamDa("@LENDITEM_CD", XCM.clsDB.Enum_dbType.STRING)

                'パラメータセット------------------------
                Call db.setValDa("@PATIENT_NO", Me.msk008BCP010F010.Text)
                Call db.setValDa("@SELECTED", XCM.clsConst.Enum_CheckBox_Flg.Checked)
                Call db.setValDa("@LENDITEM_CD", XCM.clsConst.Enum_Lenditem.KS)
                'パラメータのセット終了------------------

                Call db.execQueryDa(dt)

            End Using
            ' Setting dt to Nothing in Finally clears only the local variable; the caller still
            ' holds the table returned here. The method is Overridable, so a derived screen can
            ' supply other rows, and setGridData merges whatever it returns.
            Return dt
        Catch ex As Exception
            Throw
        Finally
            dt = Nothing
        End Try
    End Function

    ''' <summary>
    ''' 重複するレコードを弾いて2つのDatatableをマージする
    ''' </summary>
    ''' <param name="dtTo">結合先DataTable</param>
    ''' <param name="dtFrom">結合元DataTable</param>
    ''' <remarks></remarks>
    Private Function mergeDataTable(ByVal dtTo As DataTable,
                                    ByVal dtFrom As DataTable,
                                    ByVal ShowType As XCM.clsConst.Enum_LendUnit) As DataTable
        log(XCM.clsSysMst.logLevel.logDBG, "mergeDataTable", "データテーブルを重複分を除きマージ START")
        Dim wNewRow As DataRow

        Dim wStrSql As String = Nothing
        Dim wDelFlg As Boolean = False

        Dim clsCom As XSP.clsCom
        Dim rowDt As DataTable
        Try
            clsCom = New XSP.clsCom
            ' Nothing to merge leaves the stored table as it was.
            If dtFrom Is Nothing Then
                Return dtTo
            End If

            ' When nothing is stored yet, the incoming table becomes the stored table as is, with
            ' no duplicate check and no message.
            If dtTo Is Nothing OrElse dtTo.Rows.Count = 0 Then
                Return dtFrom
            End If

            ' Rows are added to a copy so that dtTo stays untouched and can be returned when
            ' nothing new arrives.
            rowDt = dtTo.Copy
            For Each wrow As DataRow In dtFrom.Rows
                Select Case ShowType
                    ' The filter is the unit's key: the patient number, passed through
                    ' getDtItmValue and quoted; for admission unit also HSP_HISTORY_NO; for
                    ' department stay also CH_NO, both unquoted. A stay row with history 2 and
                    ' stay 1 gives PATIENT_NO = '…' AND HSP_HISTORY_NO = 2 AND CH_NO = 1.
                    Case XCM.clsConst.Enum_LendUnit.pat
                        '抽出条件作成
                        wStrSql = String.Format("{0} = '{1}'",
                                                "PATIENT_NO",
                                                clsCom.getDtItmValue(wrow("PATIENT_NO").ToString)
                                                )
                    Case XCM.clsConst.Enum_LendUnit.hsp
                        wStrSql = String.Format("{0} = '{1}' AND {2} = {3}",
                                                "PATIENT_NO",
                                                clsCom.getDtItmValue(wrow("PATIENT_NO").ToString),
                                                "HSP_HISTORY_NO",
                                                wrow("HSP_HISTORY_NO").ToString()
                                                )
                    Case XCM.clsConst.Enum_LendUnit.cli
                        wStrSql = String.Format("{0} = '{1}' AND {2} = {3} AND {4} = {5}",
                                                "PATIENT_NO",
                                                clsCom.getDtItmValue(wrow("PATIENT_NO").ToString),
                                                "HSP_HISTORY_NO",
                                                wrow("HSP_HISTORY_NO").ToString(),
                                                "CH_NO",
                                                wrow("CH_NO").ToString())
                    ' With no filter for an unknown unit, every incoming row is added.
                    Case Else
                        wStrSql = Nothing
                End Select
                ' Each incoming row is tested against dtTo, the stored table as it was before this
                ' call, not against the copy being filled.
                If wStrSql Is Nothing OrElse dtTo.Select(wStrSql).Length = 0 Then
                    '重複している物は弾く
                    wNewRow = rowDt.NewRow
                    ' Values are copied by column name, because the lookup (GetData) and the
                    ' detail search return different column sets; a text date column takes the
                    ' yyyy/mm/dd text of style 111.
                    For Each wCol As DataColumn In dtFrom.Columns
                        ' Incoming columns absent from the stored table are dropped, and stored
                        ' columns missing from the incoming row stay DBNull.
                        If rowDt.Columns.Contains(wCol.ColumnName) Then
                            If rowDt.Columns(wCol.ColumnName).DataType Is GetType(String) AndAlso TypeOf wrow(wCol) Is Date Then
                                wNewRow(wCol.ColumnName) = CDate(wrow(wCol)).ToString("yyyy/MM/dd")
                            Else
                                wNewRow(wCol.ColumnName) = wrow(wCol)
                            End If
                        End If
                    Next
                    ' InsertAt 0 puts each new row on top; since rows are inserted one at a time,
                    ' incoming rows A then B end up as B, A, followed by the older rows.
                    rowDt.Rows.InsertAt(wNewRow, 0)

                    ' Records that at least one row was added.
                    wDelFlg = True
                End If
            Next

            ' If every incoming row was a duplicate, a message is shown and the unchanged dtTo is
            ' returned, so the grid keeps what it had.
            If wDelFlg = False AndAlso dtFrom.Rows.Count > 0 Then
                Call showMsg("E0012", "追加", Nothing)
                Return dtTo
            End If

            Return rowDt

        Catch ex As Exception
            Throw

        Finally
            rowDt = Nothing
            wNewRow = Nothing
            clsCom = Nothing
        End Try
    End Function

    ''' <summary>
    ''' データテーブルの重複チェック
    ''' </summary>
    ''' <param name="row">重複チェックを行う行</param>
    ''' <param name="ShowType">表示単位</param>
    ''' <returns>True:重複分OK,False:追加対象有</returns>
    ''' <remarks></remarks>
    Private Function ChkDBlDataTable(ByVal row As DataRow,
                                     ByVal ShowType As XCM.clsConst.Enum_LendUnit) As Boolean
        log(XCM.clsSysMst.logLevel.logDBG, "chkDBlDataTable", "データテーブル重複チェック START")
        Dim wStrSql As String = Nothing
        Dim rowDt As DataTable = Nothing

        Dim clsCom As XSP.clsCom
        Try
            clsCom = New XSP.clsCom
            ' Builds the same unit key filter as mergeDataTable and runs it against the stored
            ' table of that unit. It returns True when that table does not exist or already has
            ' the key, and False only when the row would be new; a unit outside the three leaves
            ' rowDt Nothing and so gives True.
            Select Case ShowType
                Case XCM.clsConst.Enum_LendUnit.pat
                    '抽出条件作成
                    rowDt = Me.pdtPATData
                    wStrSql = String.Format("{0} = '{1}'",
                                            "PATIENT_NO",
                                            clsCom.getDtItmValue(row("PATIENT_NO").ToString)
                                            )
                Case XCM.clsConst.Enum_LendUnit.hsp
                    rowDt = Me.pdtHSPData
                    wStrSql = String.Format("{0} = '{1}' AND {2} = {3}",
                                            "PATIENT_NO",
                                            clsCom.getDtItmValue(row("PATIENT_NO").ToString),
                                            "HSP_HISTORY_NO",
                                            row("HSP_HISTORY_NO").ToString()
                                            )
                Case XCM.clsConst.Enum_LendUnit.cli
                    rowDt = Me.pdtCLIData
                    wStrSql = String.Format("{0} = '{1}' AND {2} = {3} AND {4} = {5}",
                                            "PATIENT_NO",
                                            clsCom.getDtItmValue(row("PATIENT_NO").ToString),
                                            "HSP_HISTORY_NO",
                                            row("HSP_HISTORY_NO").ToString(),
                                            "CH_NO",
                                            row("CH_NO").ToString())
            End Select
            '重複判定
            If rowDt Is Nothing OrElse rowDt.Select(wStrSql).Length > 0 Then
                Return True
            End If
            Return False
        Catch ex As Exception
            Throw

        Finally
            rowDt = Nothing
            clsCom = Nothing
        End Try
    End Function

    ''' <summary>
    ''' 選択済件数と全体件数を更新
    ''' </summary>
    ''' <param name="strColumnName"></param>
    ''' <param name="dgv"></param>
    ''' <param name="lblCount"></param>
    ''' <param name="lblTotalCount"></param>
    ''' <remarks></remarks>
    Private Sub updDisplayCount(strColumnName As String, _
                                 dgv As DataGridView,
                                 lblCount As Label,
                                 lblTotalCount As Label)
        log(XCM.clsSysMst.logLevel.logDBG, "updDisplayCount", "選択済件数と全体件数を更新 START")
        Dim wCount As Integer

        Try
            If dgv.Rows Is Nothing = False Then
                wCount = 0
                For Each wrow As DataGridViewRow In dgv.Rows
                    ' A cell counts only when its value equals Checked under a late-bound
                    ' comparison; any other value, including an empty cell, counts as not
                    ' selected.
                    If wrow.Cells(strColumnName).Value = XCM.clsConst.Enum_CheckBox_Flg.Checked Then
                        wCount += 1
                    End If
                Next

                ' Both counts get group separators: 1234 selected of 5000 rows shows "1,234" and
                ' "5,000".
                lblCount.Text = Format(wCount, "#,##0")
                lblTotalCount.Text = Format(dgv.Rows.Count, "#,##0")
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 現在の表示単位を取得
    ''' </summary>
    ''' <returns>enum表示単位</returns>
    ''' <remarks></remarks>
    Private Function getShowType() As XCM.clsConst.Enum_LendUnit
        log(XCM.clsSysMst.logLevel.logDBG, "getShowType", "現在の表示単位を取得")
        Try
            ' Select Case True takes the first checked button in the order patient, admission,
            ' department stay. If none is checked the function ends without a Return and yields
            ' the default value of Enum_LendUnit.
            Select Case True
                Case Me.rdo011BCP010F010.Checked
                    Return XCM.clsConst.Enum_LendUnit.pat
                Case Me.rdo012BCP010F010.Checked
                    Return XCM.clsConst.Enum_LendUnit.hsp
                Case Me.rdo013BCP010F010.Checked
                    Return XCM.clsConst.Enum_LendUnit.cli
            End Select
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 表示単位に応じて一覧表示項目を設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetdgvCol()
        log(XCM.clsSysMst.logLevel.logDBG, "SetdgvCol", "一覧表示項目設定 START")
        Dim setInt As XCM.clsConst.Enum_LendUnit
        Dim bolMemTrue() As Boolean = Nothing
        Dim wCol As DataGridViewColumn

        Try
            Select Case Me.getShowType()
                Case XCM.clsConst.Enum_LendUnit.pat
                    ' The grid is rebound to the stored table of the unit, which may be Nothing
                    ' when that unit has not been loaded, leaving the grid empty.
                    Me.dgv024BCP010F010.DataSource = Me.pdtPATData
                    setInt = XCM.clsConst.Enum_LendUnit.pat
                    ' The first-admission button is disabled for patient unit because those rows
                    ' carry no admission number.
                    Me.btn019BCP010F010.Enabled = False
                Case XCM.clsConst.Enum_LendUnit.hsp
                    Me.dgv024BCP010F010.DataSource = Me.pdtHSPData
                    setInt = XCM.clsConst.Enum_LendUnit.hsp
                    Me.btn019BCP010F010.Enabled = True
                Case XCM.clsConst.Enum_LendUnit.cli
                    Me.dgv024BCP010F010.DataSource = Me.pdtCLIData
                    setInt = XCM.clsConst.Enum_LendUnit.cli
                    Me.btn019BCP010F010.Enabled = True
            End Select

            ' dgvTrueList holds the department-stay, admission and patient lists in that order
            ' (see Load), so the list is picked by that order, not by the enum's value.
            Dim wTrueList() As String = Me.dgvTrueList(Array.IndexOf({XCM.clsConst.Enum_LendUnit.cli, XCM.clsConst.Enum_LendUnit.hsp, XCM.clsConst.Enum_LendUnit.pat}, setInt))
            ' A column is visible only when its Name is in the unit's list, so columns bound to
            ' fields that unit lacks are hidden rather than left empty.
            For Each wCol In Me.dgv024BCP010F010.Columns
                If Array.IndexOf(wTrueList, wCol.Name) > -1 Then
                    wCol.Visible = True
                Else
                    wCol.Visible = False
                End If
            Next

            '選択数/全数を表示
            Call updDisplayCount(COL_SELECTED, Me.dgv024BCP010F010, lbl020BCP010F010, lbl022BCP010F010)

        Catch ex As Exception
            Throw

        End Try
    End Sub

    ''' <summary>
    ''' 検索前入力チェック
    ''' </summary>
    ''' <returns>True=OK False=エラー</returns>
    ''' <remarks></remarks>
    Private Function ChkInput() As Boolean
        log(XCM.clsSysMst.logLevel.logDBG, "ChkInput", "検索入力チェック START")
        Try
            'チェック処理
            With Me.msk008BCP010F010
                ' An empty patient number is recorded against the box's name, with the patient
                ' number button's label for the message.
                If String.IsNullOrEmpty(.Text) = True Then
                    Call addErrList("E0001", .Name, Me.btn007BCP010F010.Text)
                End If
            End With

            ' Errors collected by addErrList are counted by the base form; if there are any,
            ' nextErrForm shows them and the search is refused.
            If Me.getErrCount > 0 Then
                '保留あり、エラーありの場合、エラーメッセージ表示
                Call Me.nextErrForm()
                Return False
            End If

            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 未選択データテーブル行削除
    ''' </summary>
    ''' <param name="dt"></param>
    ''' <returns>更新されたDataTable</returns>
    ''' <remarks></remarks>
    Private Function DelUnSelectRow(ByVal dt As DataTable) As DataTable
        log(XCM.clsSysMst.logLevel.logDBG, "delUnSelectRow", "未選択データテーブル行削除 START")
        Try
            If dt Is Nothing = False Then
                'データテーブルの変更を完了
                dt.AcceptChanges()

                'データテーブルの行数ループ用
                For wRow As Integer = dt.Rows.Count - 1 To 0 Step -1
                    ' A row is removed only when SELECTED converts to Non_Checked; any other
                    ' number keeps the row.
                    If CInt(dt.Rows(wRow).Item("SELECTED").ToString) = XCM.clsConst.Enum_CheckBox_Flg.Non_Checked Then
                        '選択フラグが0の場合、行削除
                        dt.Rows(wRow).Delete()
                    End If
                Next
            End If

            'データテーブルの変更を完了
            dt.AcceptChanges()

            ' The second AcceptChanges above removes the marked rows for good; the same DataTable
            ' instance is returned, changed in place.
            Return dt

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 印刷対象が存在するか
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function chkGridCnt() As Boolean
        log(XCM.clsSysMst.logLevel.logDBG, System.Reflection.MethodBase.GetCurrentMethod.Name, "件数判定 START")
        Try
            With Me.dgv024BCP010F010
                ' The result is False with no bound table, no rows, or no row whose SELECTED
                ' equals Checked; the filter is built by concatenating the enum's numeric value
                ' into the expression.
                If .DataSource Is Nothing Then
                    Return False
                End If

                Dim dtData As DataTable = CType(.DataSource, DataTable)

                If dtData.Rows Is Nothing OrElse dtData.Rows.Count = 0 Then
                    Return False
                End If

                If dtData.Select("SELECTED=" & XCM.clsConst.Enum_CheckBox_Flg.Checked).Length > 0 Then
                    Return True
                End If
                dtData = Nothing
            End With
            Return False

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 初期データ設定処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setInitGridData()
        log(XCM.clsSysMst.logLevel.logDBG, System.Reflection.MethodBase.GetCurrentMethod.Name, "初期データ表示処理 START")
        Dim wDt As DataTable = Nothing

        Try
            ' pDt must carry the key columns of the unit: PATIENT_NO always, HSP_HISTORY_NO for
            ' admission and department-stay units, and CH_NO for department stay. A missing column
            ' shows a message and nothing is loaded.
            If Me.pDt.Columns.Contains("PATIENT_NO") = False Then
                Call Me.showMsg("E0035", "引数", Nothing)
                Exit Sub
            Else
                If Me.pUnit = XCM.clsConst.Enum_LendUnit.pat Then
                    '単位が患者の場合にはHSPを不要とする
                Else
                    If Me.pDt.Columns.Contains("HSP_HISTORY_NO") = False Then
                        Call Me.showMsg("E0035", "引数", Nothing)
                        Exit Sub
                    Else
                        If Me.pUnit = XCM.clsConst.Enum_LendUnit.hsp Then
                            'データセットにはCH_NOを不要とする
                        Else
                            If Me.pDt.Columns.Contains("CH_NO") = False Then
                                Call Me.showMsg("E0035", "引数", Nothing)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If

            'データ取得
            Using oDb As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                ' The SQL matches GetData, but the {0} slot is filled with conditions on the
                ' passed keys, so each query is limited to the given admission or stay instead of
                ' every record of the patient.
                Select Case Me.pUnit
                    Case XCM.clsConst.Enum_LendUnit.pat
                        With oDb
                            .setSQLDa(" SELECT @SELECTED AS SELECTED        " &
                                      ", ROW_NUMBER() OVER(ORDER BY XTI_BASICINFO.PATIENT_NO) AS SORT_SEQ        " &
                                      ", XTI_BASICINFO.PATIENT_NO        " &
                                      ", XTI_BASICINFO.PATIENT_NM        " &
                                      ", MTM_LENDITEM_MNGSTATUS.MNGSTATUS_NM   " &
                                      "FROM  XTI_BASICINFO         " &
                                      "LEFT JOIN MTI_LENDITM           " &
                                      "ON XTI_BASICINFO.PATIENT_NO        =  MTI_LENDITM.PATIENT_NO          " &
                                      "AND                        0        =  MTI_LENDITM.HSP_HISTORY_NO          " &
                                      "AND                        0        =  MTI_LENDITM.CH_NO         " &
                                      "LEFT JOIN MTM_LENDITEM_MNGSTATUS           " &
                                      "ON @LENDITEM_CD          =  MTM_LENDITEM_MNGSTATUS.LENDITEM_CD          " &
                                      "AND MTI_LENDITM.RECORD_MNGSTATUS_CD =  MTM_LENDITEM_MNGSTATUS.MNGSTATUS_CD  " &
                                      "WHERE XTI_BASICINFO.PATIENT_NO              =@PATIENT_NO  " &
                                      "ORDER BY XTI_BASICINFO.PATIENT_NO" _
                                    , False)
                        End With

                    Case XCM.clsConst.Enum_LendUnit.hsp
                        With oDb
                            .setSQLDa(String.Format(" SELECT @SELECTED AS SELECTED        " &
                                        ", ROW_NUMBER() OVER(ORDER BY MTI_HSP.PATIENT_NO,MTI_HSP.HSP_HISTORY_NO) AS SORT_SEQ        " &
                                        ", MTI_HSP.PATIENT_NO        " &
                                        ", MTI_HSP.HSP_HISTORY_NO        " &
                                        ", MTI_HSP.BYOREKI_NO        " &
                                        ", XTI_BASICINFO.PATIENT_NM        " &
                                        ", MTI_HSP.DEPT_CD        " &
                                        ", MTM_DEPT.DEPT_RNM        " &
                                        ", MTM_WARD.WARD_CD        " &
                                        ", MTM_WARD.WARD_RNM        " &
                                        ", MTM_WARD.DSPORDER        " &
                                        ", CONVERT(VARCHAR,MTI_HSP.HSP_DT,111) AS HSP_DT        " &
                                        ", CONVERT(VARCHAR,MTI_HSP.OUT_HSP_DT,111) AS OUT_HSP_DT        " &
                                        ", MTM_LENDITEM_MNGSTATUS.MNGSTATUS_NM   " &
                                        "FROM MTI_HSP        " &
                                        "LEFT JOIN XTI_BASICINFO          " &
                                        "ON MTI_HSP.PATIENT_NO               = XTI_BASICINFO.PATIENT_NO        " &
                                        "LEFT JOIN MTI_LENDITM          " &
                                        "ON MTI_HSP.PATIENT_NO               = MTI_LENDITM.PATIENT_NO         " &
                                        "AND MTI_HSP.HSP_HISTORY_NO           = MTI_LENDITM.HSP_HISTORY_NO         " &
                                        "AND                      0           = MTI_LENDITM.CH_NO        " &
                                        "LEFT JOIN MTM_DEPT          " &
                                        "ON MTI_HSP.DEPT_CD                  = MTM_DEPT.DEPT_CD        " &
                                        "LEFT JOIN MTM_WARD          " &
                                        "ON MTI_HSP.WARD_CD                  = MTM_WARD.WARD_CD        " &
                                        "LEFT JOIN MTM_LENDITEM_MNGSTATUS          " &
                                        "ON @LENDITEM_CD           = MTM_LENDITEM_MNGSTATUS.LENDITEM_CD         " &
                                        "AND MTI_LENDITM.RECORD_MNGSTATUS_CD  = MTM_LENDITEM_MNGSTATUS.MNGSTATUS_CD  " &
                                        "WHERE MTI_HSP.PATIENT_NO                    = @PATIENT_NO {0}  " &
                                        "ORDER BY MTI_HSP.PATIENT_NO        ,  MTI_HSP.HSP_HISTORY_NO DESC",
                                        "    AND MTI_HSP.HSP_HISTORY_NO" & vbTab & vbTab & vbTab & vbTab & "= @HSP_HISTORY_NO") _
                                    , False)
                            ' The extra key parameters are declared only for the units whose SQL
                            ' uses them.
                            .setParamDa("@HSP_HISTORY_NO", XCM.clsDB.Enum_dbType.INTEGER)

                        End With

                    Case XCM.clsConst.Enum_LendUnit.cli
                        With oDb
                            .setSQLDa(String.Format(" SELECT @SELECTED AS SELECTED        " &
                                                   ", ROW_NUMBER() OVER(ORDER BY MTI_CH.PATIENT_NO,MTI_CH.HSP_HISTORY_NO,MTI_CH.CH_NO) AS SORT_SEQ        " &
                                                   ", MTI_CH.PATIENT_NO        " &
                                                   ", MTI_CH.HSP_HISTORY_NO        " &
                                                   ", MTI_CH.CH_NO        " &
                                                   ", MTI_HSP.BYOREKI_NO        " &
                                                   ", XTI_BASICINFO.PATIENT_NM        " &
                                                   ", MTI_CH.DEPT_CD        " &
                                                   ", MTM_DEPT.DEPT_RNM        " &
                                                   ", MTM_WARD.WARD_CD        " &
                                                   ", MTM_WARD.WARD_RNM        " &
                                                   ", MTM_WARD.DSPORDER        " &
                                                   ", MTI_CH.START_DT        " &
                                                   ", MTI_CH.END_DT        " &
                                                   ", MTM_LENDITEM_MNGSTATUS.MNGSTATUS_NM        " &
                                                   ", MTM_DEPT_M.DEPT_RNM As DEPT_RNM_M        " &
                                                   ", MTM_WARD_M.WARD_RNM As WARD_RNM_M        " &
                                                   ", MTI_HSP.HSP_DT        " &
                                                   ", MTI_HSP.OUT_HSP_DT  " &
                                                   "FROM  MTI_CH        " &
                                                   "LEFT JOIN XTI_BASICINFO          " &
                                                   "ON MTI_CH.PATIENT_NO                = XTI_BASICINFO.PATIENT_NO        " &
                                                   "LEFT JOIN MTI_HSP          " &
                                                   "ON MTI_CH.PATIENT_NO                = MTI_HSP.PATIENT_NO         " &
                                                   "AND MTI_CH.HSP_HISTORY_NO            = MTI_HSP.HSP_HISTORY_NO        " &
                                                   "LEFT JOIN MTI_LENDITM          " &
                                                   "ON MTI_CH.PATIENT_NO                = MTI_LENDITM.PATIENT_NO         " &
                                                   "AND MTI_CH.HSP_HISTORY_NO            = MTI_LENDITM.HSP_HISTORY_NO         " &
                                                   "AND MTI_CH.CH_NO                     = MTI_LENDITM.CH_NO        " &
                                                   "LEFT JOIN MTM_DEPT          " &
                                                   "ON MTI_CH.DEPT_CD                   = MTM_DEPT.DEPT_CD        " &
                                                   "LEFT JOIN MTM_WARD          " &
                                                   "ON MTI_CH.WARD_CD                   = MTM_WARD.WARD_CD        " &
                                                   "LEFT JOIN MTM_LENDITEM_MNGSTATUS          " &
                                                   "ON @LENDITEM_CD           = MTM_LENDITEM_MNGSTATUS.LENDITEM_CD         " &
                                                   "AND MTI_LENDITM.RECORD_MNGSTATUS_CD  = MTM_LENDITEM_MNGSTATUS.MNGSTATUS_CD        " &
                                                   "LEFT JOIN MTM_WARD AS MTM_WARD_M          " &
                                                   "ON MTI_HSP.WARD_CD                  = MTM_WARD_M.WARD_CD        " &
                                                   "LEFT JOIN MTM_DEPT AS MTM_DEPT_M          " &
                                                   "ON MTI_HSP.DEPT_CD                  = MTM_DEPT_M.DEPT_CD " &
                                                   "WHERE  MTI_CH.PATIENT_NO                     = @PATIENT_NO {0} " &
                                                   "ORDER  BY MTI_CH.PATIENT_NO         " &
                                                   ", MTI_CH.HSP_HISTORY_NO DESC         " &
                                                   ", MTI_CH.CH_NO DESC",
                                                   "    AND MTI_CH.HSP_HISTORY_NO" & vbTab & vbTab & vbTab & vbTab & vbTab & "= @HSP_HISTORY_NO" & _
                                                   "    AND MTI_CH.CH_NO" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "= @CH_NO") _
                                    , False)
                            .setParamDa("@HSP_HISTORY_NO", XCM.clsDB.Enum_dbType.INTEGER)
                            .setParamDa("@CH_NO", XCM.clsDB.Enum_dbType.INTEGER)
                        End With
                    ' Any other unit loads nothing.
                    Case Else
                        Exit Sub
                End Select

                'パラメータ作成---------------------
                oDb.setParamDa("@PATIENT_NO", XCM.clsDB.Enum_dbType.STRING)
                oDb.setParamDa("@SELECTED", XCM.clsDB.Enum_dbType.INTEGER)
                oDb.setParamDa("@LENDITEM_CD", XCM.clsDB.Enum_dbType.STRING)

                'パラメータセット------------------------
                oDb.setValDa("@SELECTED", XCM.clsConst.Enum_CheckBox_Flg.Checked)
                oDb.setValDa("@LENDITEM_CD", XCM.clsConst.Enum_Lenditem.KS)
                'パラメータのセット終了------------------

                'SQL実行
                For Each wDr As DataRow In Me.pDt.Rows
                    oDb.setValDa("@PATIENT_NO", wDr("PATIENT_NO").ToString)
                    Select Case Me.pUnit
                        Case XCM.clsConst.Enum_LendUnit.hsp
                            oDb.setValDa("@HSP_HISTORY_NO", wDr("HSP_HISTORY_NO").ToString)
                        Case XCM.clsConst.Enum_LendUnit.cli
                            oDb.setValDa("@HSP_HISTORY_NO", wDr("HSP_HISTORY_NO").ToString)
                            oDb.setValDa("@CH_NO", wDr("CH_NO").ToString)
                    End Select

                    Dim wRowDt As New DataTable
                    Try
                        ' The first result is copied as it is, even with no rows, which fixes the
                        ' table's columns; later results are merged only when they have rows. With
                        ' three keys where the second matches nothing, the table holds the rows of
                        ' the first and third.
                        oDb.execQueryDa(wRowDt)

                        If wRowDt Is Nothing Then
                            Continue For
                        Else
                            If wDt Is Nothing Then
                                wDt = wRowDt.Copy
                            Else
                                If wRowDt.Rows.Count > 0 Then
                                    wDt.Merge(wRowDt)
                                End If
                            End If
                        End If
                    Finally
                        If wRowDt IsNot Nothing Then
                            ' Each per-key table is disposed once its rows have been copied or
                            ' merged.
                            wRowDt.Dispose()
                        End If
                    End Try
                Next
            End Using

            ' Loaded rows become the unit's stored table, are bound to the grid, and lock the unit
            ' group as a search would.
            If wDt IsNot Nothing Then
                If wDt.Rows.Count > 0 Then
                    Select Case Me.pUnit
                        Case XCM.clsConst.Enum_LendUnit.pat
                            Me.pdtPATData = wDt
                        Case XCM.clsConst.Enum_LendUnit.hsp
                            Me.pdtHSPData = wDt
                        Case XCM.clsConst.Enum_LendUnit.cli
                            Me.pdtCLIData = wDt
                    End Select
                    Me.dgv024BCP010F010.DataSource = wDt
                    Me.grp014BCP010F010.Enabled = False

                    '選択数/全数を表示
                    Call updDisplayCount(COL_SELECTED, Me.dgv024BCP010F010, lbl020BCP010F010, lbl022BCP010F010)
                Else
                    ' When no key matched anything, a message is shown and the grid stays as it
                    ' was.
                    Call Me.showMsg("I0001")
                End If
            Else
                Call Me.showMsg("I0001")
            End If

        Catch ex As Exception
            Throw
        Finally
            If wDt IsNot Nothing Then
                wDt = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ソート条件をセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setGridSortCriteria()
        log(XCM.clsSysMst.logLevel.logDBG, System.Reflection.MethodBase.GetCurrentMethod.Name, "独自ソート条件作成 START")
        Dim alSel As ArrayList = Nothing


        Try
            alSel = New ArrayList

            alSel.Clear()
            ' Composite rule: a column bound to WARD_RNM sorts by DSPORDER, then WARD_CD, both
            ' ascending. A clone is stored, so later changes to alSel do not alter the rule.
            alSel.Add(New DictionaryEntry("DSPORDER", XSP.clsGridSort.Enum_SortType.Asc))
            alSel.Add(New DictionaryEntry("WARD_CD", XSP.clsGridSort.Enum_SortType.Asc))
            Me.cliGridSort.Add("WARD_RNM", CType(alSel.Clone, ArrayList))

        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

#Region "オーバーライド"

    ''' <summary>
    ''' Enter処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Function EnterProc() As Boolean
        log(XCM.clsSysMst.logLevel.logDBG, "EnterProc", "Enterキー押下処理 START")
        Try
            ' Enter in the patient number box runs the search and reports the key as handled;
            ' anywhere else the base form handles it.
            If Me.ActiveControl.Equals(Me.msk008BCP010F010) Then
                log(XCM.clsSysMst.logLevel.logDBG, "EnterProc", "Enterキー押下")
                Call Me.setGridData()
                Return True
            End If

        Catch ex As Exception
            Throw

        End Try
        Return MyBase.EnterProc
    End Function

    ''' <summary>
    ''' F1処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Function F1KeyProc() As Boolean
        log(XCM.clsSysMst.logLevel.logDBG, "F1KeyProc", "Ｆ１キー押下処理 START")
        Try
            ' F1 opens the patient search from any control and reports the key as handled.
            Call Me.showPatient()
            Return True
        Catch ex As Exception
            Throw

        End Try
    End Function

    ''' <summary>
    ''' 遷移先画面のデータを受取る.
    ''' </summary>
    ''' <param name="ret">遷移先画面での動作結果</param>
    ''' <param name="de">遷移先画面からの戻り値</param>
    ''' <remarks></remarks>
    Public Overrides Sub rcvData(ByVal ret As XCM.frmBase.Enum_FormReturn, ByVal de As System.Collections.DictionaryEntry)
        log(XCM.clsSysMst.logLevel.logDBG, "rcvData", "子画面処理後の処理 START")
        Try
            ' The key of the returned entry is the ID given to the child screen, which tells the
            ' two callers apart; returns from other IDs are ignored.
            Dim sForm As String = de.Key.ToString

            Select Case sForm
                Case CST_SHOW_XSP010F010_ID
                    If ret = Enum_FormReturn.OK Then
                        ' The patient search returns an object whose PATIENT_NO is read by late
                        ' binding; it replaces the box text and is searched as if typed.
                        Me.msk008BCP010F010.Text = de.Value.PATIENT_NO
                        Call setGridData()
                    End If
                Case CST_SHOW_BCP010F020_ID
                    If ret = Enum_FormReturn.OK Then
                        ' The detail search result in Schdt is merged as a copy with srcFlg False,
                        ' so no input check or query runs.
                        Call setGridData(Me.Schdt, False)
                    End If
            End Select

        Catch ex As Exception
            ' Errors are reported here rather than rethrown to the child screen that returned.
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region


#Region "コンストラクタ"

    ''' <summary>
    ''' コンストラクタ（入退歴単位）
    ''' </summary>
    ''' <remarks>入退歴単位で画面を起動する場合</remarks>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' The parameterless form opens in admission unit with no pDt, so Shown loads nothing.
        Me.pUnit = XCM.clsConst.Enum_LendUnit.hsp

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

    ''' <summary>
    ''' コンストラクタ（各種単位）
    ''' </summary>
    ''' <param name="pUnit">表示単位</param>
    ''' <param name="pDt">見え消し指定患者情報</param>
    ''' <remarks>表示単位で画面を起動する場合</remarks>
    Public Sub New(ByVal pUnit As XCM.clsConst.Enum_LendUnit,
                   ByVal pDt As DataTable)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' The unit and keys are only stored here; Load checks the radio button from pUnit and
        ' Shown loads the rows from pDt.
        Me.pUnit = pUnit
        Me.pDt = pDt

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

#End Region

End Class

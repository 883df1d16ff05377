' Shows lending-preparation slips in a grid and lets the user pick one, delete one, or open its
' details. Load builds the working objects and sort rules. Shown and the filter radio buttons call
' repaint, which binds the result of getPrepareData and enables or disables the confirm and delete
' buttons. Confirm stores the slip code and calls EndProc, which sets the return value and closes
' the form. FormClosing then sends that value and the slip code back to the owner form through
' backForm. The constructor with arguments narrows the query to one patient, managed item and
' serial number. The other constructor lists every slip.
Imports XSP.clsLTI_MNGITEMINFO
Imports XCM.clsConst
Imports XCM.clsCom
Imports XCM.clsSysMst
''' <summary>
''' Every exit runs through EndProc. EndProc sets m_OutValueReturn before Close, so FormClosing
''' reports the right result to the owner.
''' </summary>
Public Class PRINELIN010F120

#Region "変数・定数定義"
    'フォームレベルの変数
    Private m_Frm As XCM.frmBase                   '親（呼び出し元）フォームのインスタンス
    ''' <summary>
    ''' Kept in a field instead of a local variable so that rcvData can dispose it later. Each
    ''' slip-code click replaces it with a new instance.
    ''' </summary>
    Private m_frmPRINELIN010F130 As PRINELIN010F130 = Nothing '貸出準備画面
    ''' <summary>
    ''' Created in Load and disposed in FormClosing.
    ''' </summary>
    Private m_cliMngItemInfo As XSP.clsLTI_MNGITEMINFO   '管理項目情報クラス
    ''' <summary>
    ''' Starts True, is set False at the end of a successful Load, and is cleared again in
    ''' FormClosing.
    ''' </summary>
    Private m_pLoadFlg As Boolean = True
    ''' <summary>
    ''' Stays Nothing until Load runs, and repaint skips the whole reload while it is Nothing. After
    ''' Load, repaint replaces it with each new query result and binds it to the grid.
    ''' </summary>
    Private m_daKasiDai As DataTable = Nothing      '貸し出しリスト
    '自動遷移した場合に使われるフィールド
    Private m_InValueFlg As Boolean = False                 '自動遷移判定
    Private m_InValueMngCode As String = Nothing            '管理項目コード
    Private m_InValuePatientNo As String = Nothing          '患者番号
    ''' <summary>
    ''' The default -1 is used only if the constructor without arguments ran, and in that case the
    ''' patient-specific query is never chosen.
    ''' </summary>
    Private m_InValueSerialNo As Long = -1                  'シリアル番号
    '画面戻り時に使われるフィールド
    Private m_OutValueSlipCode As String = Nothing          '伝票番号（貸出し）
    ''' <summary>
    ''' Defaults to CANCEL, so closing the window directly reports a cancel to the owner.
    ''' </summary>
    Private m_OutValueReturn As XCM.frmBase.Enum_FormReturn = XCM.frmBase.Enum_FormReturn.CANCEL
    ''' <summary>
    ''' Created in Load and filled by setGridSortCriteria before any header click can use it.
    ''' </summary>
    Private m_cliGridSort As XSP.clsGridSort = Nothing
    Private Enum Enum_DispType
        ePrepare = 1
        eAppointment = 2
        eAll = 0
    End Enum

#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ（画面からのコール）
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub
    ''' <summary>
    ''' コンストラクタ（共通検索コール）
    ''' </summary>
    ''' <param name="_mngcode">管理項目コード</param>
    ''' <param name="_patientno">患者番号</param>
    ''' <param name="_serialno">シリアル番号</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal _mngcode As String, ByVal _patientno As String, ByVal _serialno As Long)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' The other three fields are read only in the branch of getPrepareData that this flag
        ' selects.
        m_InValueFlg = True                          '自動遷移判定
        m_InValueMngCode = _mngcode                  '管理項目コードを取得
        m_InValuePatientNo = _patientno
        m_InValueSerialNo = _serialno

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub
#End Region

#Region "イベントプロシージャ"
    ''' <summary>
    ''' ロード時のイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PRINELIN010F120_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Load only creates objects and sort rules. The first database read happens in Shown
        ' through repaint.
        log(clsSysMst.logLevel.logNML, "PRINELIN010F120_Load", "画面ロード START")
        Dim clsPRINELIN010 As clsPRINELIN010 = Nothing          '画面用クラスインスタンス
        Dim dbClass As clsPRINELIN010_FLG = Nothing       'DBアクセス用クラスインスタンス
        Dim dbKind As Integer = -1                  '処理条件 0:Select / 1:Update / 2:Insert / 9:SubClass実行
        Dim clsStyle As XSP.clsGridStyle = Nothing
        Try
            ' Each object created here is released in FormClosing. The one exception is the grid
            ' sort helper, which lives as long as the form.
            m_cliMngItemInfo = New XSP.clsLTI_MNGITEMINFO
            m_daKasiDai = New DataTable
            m_cliGridSort = New XSP.clsGridSort
            clsStyle = New XSP.clsGridStyle

            ' Owner is Nothing when the form is opened without an owner. FormClosing checks for
            ' that case.
            m_Frm = Me.Owner

            '念のため、ソート用の配列を作っておく
            setGridSortCriteria()

            'DataGridの高さを設定　※以下のValue以外で設定しないこと
            clsStyle.setGridHeight(dgv004PRINELIN010F120)
            ' Reached only if everything above succeeded.
            m_pLoadFlg = False
        Catch ex As Exception
            ' On failure the owner is told to cancel and the form closes with CANCEL, so the
            ' caller gets no slip code.
            ErrorProc(ex)
            CType(Me.Owner, XCM.frmBase).setCancelFlg(True)
            EndProc(XCM.frmBase.Enum_FormReturn.CANCEL)
        Finally
            ' Local references are released whether or not Load succeeded.
            clsPRINELIN010 = Nothing
            dbKind = Nothing
            clsStyle = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 画面表示後のイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PRINELIN010F120_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Loading data here instead of in Load means the form is already visible before the query
        ' runs.
        log(clsSysMst.logLevel.logNML, "PRINELIN010F120_Shown", "画面表示 START")
        Try
            ' The first repaint reads the radio buttons in their designer state to choose the
            ' filter.
            Me.repaint()
        Catch ex As Exception
            ErrorProc(ex)
        End Try
    End Sub

    ''' <summary>
    ''' 閉じるボタンクリック時のイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn007PRINELIN000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn007PRINELIN000F010.Click
        ' Closing through this button never sets a slip code.
        log(clsSysMst.logLevel.logNML, "btn007PRINELIN000F010_Click", "閉じるボタンクリック START")
        Try
            ' CANCEL reaches the owner through FormClosing, together with a Nothing slip code.
            EndProc(XCM.frmBase.Enum_FormReturn.CANCEL)
        Catch ex As Exception
            ErrorProc(ex)
        End Try
    End Sub

    ''' <summary>
    ''' フォームのクローズ時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PRINELIN010F120_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs for every kind of close, including EndProc and the window's own close box.
        log(clsSysMst.logLevel.logNML, "PRINELIN010F120_FormClosing", "画面クローズ START")
        ' The key is this form's Name and the value is the slip code, so the receiving form can
        ' tell where the data came from.
        Dim rtnvalue As DictionaryEntry = New DictionaryEntry()
        Try
            rtnvalue = New DictionaryEntry(Me.Name, m_OutValueSlipCode)

            ' Calls setCloseFlg on the form itself before handing control back to the owner.
            Me.setCloseFlg()
            If m_Frm IsNot Nothing Then  'メニューから開いた場合は戻り先なし
                ' Focus goes back to the owner before backForm passes the result, which is OK or
                ' CANCEL as EndProc set it.
                Me.m_Frm.Select()
                m_Frm.backForm(False, m_OutValueReturn, rtnvalue)
            End If
            ' Disposal happens here, in the closing handler, because repaint replaces m_daKasiDai
            ' many times while the form is open.
            If Not m_daKasiDai Is Nothing Then
                m_daKasiDai.Dispose()
            End If
            If Not m_cliMngItemInfo Is Nothing Then
                m_cliMngItemInfo.Dispose()
            End If
            ' Also disposes whatever table is currently bound to the grid.
            If Not dgv004PRINELIN010F120.DataSource Is Nothing Then
                CType(dgv004PRINELIN010F120.DataSource, DataTable).Dispose()
            End If
        Catch ex As Exception
            ErrorProc(ex)
        Finally
            ' These run even if a disposal throws. repaint checks m_daKasiDai for Nothing, so
            ' clearing it here stops any later reload.
            m_Frm = Nothing
            m_cliMngItemInfo = Nothing
            m_daKasiDai = Nothing
            m_pLoadFlg = False
            dgv004PRINELIN010F120.DataSource = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' グリッド上でのダブルクリック時のイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv004PRINELIN010F120_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv004PRINELIN010F120.CellDoubleClick
        ' A double-click works like the confirm button. fncExecEnter still checks that the button
        ' is enabled.
        log(clsSysMst.logLevel.logNML, "dgv004PRINELIN010F120_CellDoubleClick", "グリッドダブルクリック Start")
        Try
            ' RowIndex -1 is the column header. Double-clicking a header must not confirm a slip.
            If e.RowIndex = -1 Then Exit Sub
            '貸出し情報画面をロード
            fncExecEnter()
        Catch ex As Exception
            ErrorProc(ex)
        End Try
    End Sub

    ''' <summary>
    ''' 伝票番号クリック時のイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv004PRINELIN010F070_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
                                           Handles dgv004PRINELIN010F120.CellClick
        ' Clicking a cell in the first column opens the detail form for that slip instead of
        ' closing this one.
        Dim dbKind As Integer = -1                  '処理条件 0:Select / 1:Update / 2:Insert / 9:SubClass実行
        Dim bindingManager As BindingManagerBase = Nothing
        Dim dgvRowData As DataRow = Nothing
        Dim dgvRowView As DataRowView = Nothing
        Dim slipcode As String = Nothing            '伝票番号
        Dim resultdt As Date = Nothing              '処理日
        Dim resultusername As String = Nothing      '処理者名
        Try
            ' Only the slip-code column reacts. These two checks run before the wait cursor is
            ' set, but Finally resets the cursor anyway.
            If e.ColumnIndex <> 0 Then Exit Sub
            If e.RowIndex = -1 Then Exit Sub
            ' Logging is placed after the filters so that ordinary cell clicks are not logged.
            log(clsSysMst.logLevel.logNML, "dgv004PRINELIN010F070_CellClick", "伝票番号クリック START")
            Cursor = Cursors.WaitCursor

            ' Also checks that the clicked row index is inside the grid's row count.
            If Not dgv004PRINELIN010F120 Is Nothing AndAlso dgv004PRINELIN010F120.Rows.Count > e.RowIndex AndAlso _
                e.ColumnIndex = 0 Then
                'DataGridViewの現在行をゲット
                dbKind = getCurrentRow(dgv004PRINELIN010F120)
                ' getCurrentRow returns -1 only for an empty grid.
                If dbKind = -1 Then Exit Sub                    '現在行がなければ抜ける
                'DataGridViewのIndex番目行の情報を取得
                bindingManager = dgv004PRINELIN010F120.BindingContext(dgv004PRINELIN010F120.DataSource, dgv004PRINELIN010F120.DataMember)
                dgvRowView = CType(bindingManager.Current, DataRowView)
                dgvRowData = dgvRowView.Row
                With dgvRowData
                    slipcode = .Item("SLIP_CD").ToString
                    ' CDate is applied to the text of RESULT_DT. If the text cannot be converted,
                    ' the exception goes to ErrorProc and no form opens.
                    resultdt = CDate(.Item("RESULT_DT").ToString)
                    resultusername = .Item("RESULTUSER_NAME").ToString
                End With
                m_frmPRINELIN010F130 = Nothing
                ' The detail form gets the slip code, the processing date and the name of the
                ' staff member who processed it.
                m_frmPRINELIN010F130 = New PRINELIN010F130(slipcode, resultdt, resultusername)
                ' nextForm hands control to the detail form. When that form returns, rcvData runs
                ' on this one.
                nextForm(m_frmPRINELIN010F130) '遷移
            End If
        Catch ex As Exception
            ErrorProc(ex)
        Finally
            ' Runs after every exit path, including the early Exit Sub checks.
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' コラムヘッダークリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv004PRINELIN010F120_ColumnHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv004PRINELIN010F120.ColumnHeaderMouseClick
        log(clsSysMst.logLevel.logNML, "dgv004PRINELIN010F120_ColumnHeaderMouseClick", "カラムヘッダークリック")
        Try
            ' Sorting an empty grid is skipped.
            If CType(sender, DataGridView).Rows.Count <= 0 Then Exit Sub
            ' Only columns whose SortMode is Programmatic are sorted here. Any other column is
            ' left to the grid.
            If CType(sender, DataGridView).Columns(e.ColumnIndex).SortMode <> DataGridViewColumnSortMode.Programmatic Then Exit Sub

            Cursor = Cursors.WaitCursor

            '項目の値によるソート
            m_cliGridSort.SortRow(CType(sender, DataGridView), CType(sender, DataGridView).Columns(e.ColumnIndex).DataPropertyName, e.ColumnIndex)
        Catch ex As Exception
            ErrorProc(ex)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 表示条件がクリックされた時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdoHyoujiJouken_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles rdo001PRINELIN010F120.CheckedChanged, rdo002PRINELIN010F120.CheckedChanged, rdo003PRINELIN010F120.CheckedChanged
        Try
            ' All three radio buttons share this handler, so the sender's type is checked first.
            If Not TypeOf sender Is RadioButton Then Exit Sub
            ' Changing the selection raises CheckedChanged on both the old and the new button.
            ' Reacting only to the newly checked one runs the query once per change.
            If CType(sender, RadioButton).Checked = True Then
                log(clsSysMst.logLevel.logNML, "rdoHyoujiJouken_CheckedChanged", "表示条件変更（準備、予約、すべて）")
                Me.Cursor = Cursors.WaitCursor
                ' repaint reads which radio button is checked inside getPrepareData, so nothing
                ' needs to be passed to it.
                Me.repaint()
            End If
        Catch ex As Exception
            ErrorProc(ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 確定ボタンクリック時のイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn006PRINELIN000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn006PRINELIN000F010.Click
        log(clsSysMst.logLevel.logNML, "btn006PRINELIN000F010_Click", "確定ボタンクリック START")
        ' Does the same work as F7, double-click and Enter on the grid, because all of them call
        ' fncExecEnter.
        Cursor = Cursors.WaitCursor
        Try
            fncExecEnter()
        Catch ex As Exception
            ErrorProc(ex)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' 削除ボタンクリック時のイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn005PRINELIN000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn005PRINELIN000F010.Click
        log(clsSysMst.logLevel.logNML, "btn005PRINELIN000F010_Click", "削除ボタンクリック START")
        Cursor = Cursors.WaitCursor
        Try
            ' Does the same work as F5, because both call fncExecDel.
            fncExecDel()
        Catch ex As Exception
            ErrorProc(ex)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "画面機能プロシージャ"
    ''' <summary>
    ''' 貸し出し情報確定処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub fncExecEnter()
        ' Errors are rethrown, so each caller reports them through its own ErrorProc.
        log(clsSysMst.logLevel.logNML, "fncExecEnter", "確定処理 START")
        Dim dbKind As Integer = -1                          '処理条件 0:Select / 1:Update / 2:Insert / 9:SubClass実行
        Dim bindingManager As BindingManagerBase = Nothing
        Dim dgvRowData As DataRow = Nothing
        Dim dgvRowView As DataRowView = Nothing
        Dim slipcode As String = Nothing                        '伝票番号

        Try
            ' repaint disables this button when the list is empty. The check matters because F7,
            ' Enter and double-click reach this method without going through the button.
            If btn006PRINELIN000F010.Enabled = False Then Exit Sub
            'DataGridViewの現在行をゲット
            dbKind = getCurrentRow(dgv004PRINELIN010F120)
            ' Can happen only when the grid has no rows.
            If dbKind = -1 Then
                '現在行がない場合
                showMsg("E0005") '検索結果は１件もありません。
                Exit Sub
            End If
            'DataGridViewのIndex番目行の情報を取得
            bindingManager = dgv004PRINELIN010F120.BindingContext(dgv004PRINELIN010F120.DataSource, dgv004PRINELIN010F120.DataMember)
            dgvRowView = CType(bindingManager.Current, DataRowView)
            dgvRowData = dgvRowView.Row
            With dgvRowData
                slipcode = .Item("SLIP_CD").ToString
            End With
            ' Must be set before EndProc, because FormClosing reads this field while the form is
            ' closing.
            m_OutValueSlipCode = slipcode
            ' OK together with the slip code tells the owner which slip was chosen.
            EndProc(XCM.frmBase.Enum_FormReturn.OK)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 削除処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub fncExecDel()
        ' This method only marks details as deleted. The LTI_LENDPREPARE header row is left
        ' unchanged.
        log(clsSysMst.logLevel.logNML, "fncExecDel", "削除処理 START")
        Dim dbKind As Integer = -1                          '処理条件 0:Select / 1:Update / 2:Insert / 9:SubClass実行
        Dim bindingManager As BindingManagerBase = Nothing
        Dim dgvRowData As DataRow = Nothing
        Dim dgvRowView As DataRowView = Nothing
        Dim slipcode As String = Nothing                        '伝票番号
        Try
            ' The same guard as in fncExecEnter, because F5 calls this method directly.
            If btn005PRINELIN000F010.Enabled = False Then Exit Sub
            'DataGridViewの現在行をゲット
            dbKind = getCurrentRow(dgv004PRINELIN010F120)
            If dbKind = -1 Then
                '現在行がない場合
                showMsg("E0005") '検索結果は１件もありません。
                Exit Sub
            End If
            'DataGridViewのIndex番目行の情報を取得
            If Me.confMsg("Q0005", MessageBoxDefaultButton.Button2, "貸出準備情報を削除", Nothing) = MsgBoxResult.Yes Then
                bindingManager = dgv004PRINELIN010F120.BindingContext(dgv004PRINELIN010F120.DataSource, dgv004PRINELIN010F120.DataMember)
                dgvRowView = CType(bindingManager.Current, DataRowView)
                dgvRowData = dgvRowView.Row
                With dgvRowData
                    slipcode = .Item("SLIP_CD").ToString
                End With
                ' A separate connection and transaction are used for this update. The Using block
                ' closes the connection even if the update fails.
                Using db As New XCM.clsDB(ctlConfigData)
                    With db
                        Try
                            .ctlTran(clsDB.Enum_TranCtl.tranStart)
                            ' Sets DEL_FLG on every detail row of the slip. The list query joins
                            ' only details whose DEL_FLG equals CST_FLG_OFF and drops slips with
                            ' no joined detail, so the slip disappears from the list after the
                            ' next repaint.
                            .setSQL(" UPDATE LTI_LENDPREPARE_DETAIL" & _
                                    " SET " & _
                                    " DEL_FLG=@DEL_FLG" & _
                                    " WHERE" & _
                                    " SLIP_CD=@SLIP_CD")
                            ' Both parameters are declared before their values are set.
                            .setParam("@SLIP_CD", 5)
                            .setParam("@DEL_FLG", 5)
                            .setVal("@SLIP_CD", slipcode)
                            .setVal("@DEL_FLG", CST_FLG_ON)
                            .execNonQuery()
                            .ctlTran(clsDB.Enum_TranCtl.tranCom)
                        Catch ex As Exception
                            ' Rolls back only when statTran reports an open transaction, then
                            ' rethrows so the caller can show the error.
                            If .statTran() Then .ctlTran(clsDB.Enum_TranCtl.tranRollBack)
                            Throw
                        End Try
                    End With
                End Using
                ' Runs only after a successful commit. It reloads the list and updates the button
                ' states.
                Me.repaint()
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 準備一覧を取得する
    ''' </summary>
    ''' <remarks></remarks>
    Private Function getPrepareData() As DataTable
        ' Both branches return the same columns and sort order. They differ only in how the detail
        ' subquery SUB1 is built.
        log(clsSysMst.logLevel.logNML, "getPrepareData", "準備情報を取得 START")
        Dim prepareType As Long
        ' The function name is the result variable. execQueryDa fills it, and an empty table comes
        ' back when nothing matches.
        getPrepareData = New DataTable
        Try
            Using db As New XCM.clsDB(ctlConfigData)
                With db
                    ' Patient-specific branch. Details are filtered by patient, item and serial
                    ' number and grouped by SLIP_CD and LCT_NM. A slip whose matching details have
                    ' two different LCT_NM values therefore appears twice, each row with its own
                    ' count.
                    If m_InValueFlg = True Then
                        ' SORT1 is 1 for slips whose first character matches @PREPARETYPE and 2
                        ' otherwise. SORT2 is RESULT_DT for the first group and the appointment
                        ' text for the second. ORDER BY SORT1, SORT2 DESC, SLIP_CD lists
                        ' preparation slips first, with the latest values first inside each group.
                        .setSQLDa(" SELECT " & _
                                  "	CASE " & _
                                  "		WHEN SUBSTRING(MAIN.SLIP_CD,1,1)=@PREPARETYPE " & _
                                  "			THEN 1 " & _
                                  "			ELSE 2 " & _
                                  "	END SORT1, " & _
                                  "	CASE  " & _
                                  "		WHEN SUBSTRING(MAIN.SLIP_CD,1,1)=@PREPARETYPE " & _
                                  "			THEN RESULT_DT " & _
                                  "			ELSE CONVERT(NVARCHAR,APPOINTMENT_TIME, 111) " & _
                                  "	END SORT2, " & _
                                  "	MAIN.SLIP_CD, MAIN.RESULT_DT, MAIN.RESULTUSER_CD, MAIN_STAFF.STAFF_NM AS RESULTUSER_NAME, MAIN_STAFF.DSPORDER AS RESULTUSER_DSPORDER, " & _
                                  "	SUB1.LCT_NM, SUB1.APPOINTMENT_TIME, SUB1.MEISAICNT" & _
                                  " FROM " & _
                                  "	LTI_LENDPREPARE AS MAIN " & _
                                  "	LEFT JOIN XTM_STAFF AS MAIN_STAFF ON MAIN.RESULTUSER_CD=MAIN_STAFF.STAFF_CD " & _
                                  "	LEFT JOIN ( " & _
                                  "		SELECT " & _
                                  "			SLIP_CD, " & _
                                  "			MAX(CONVERT(NVARCHAR, APPOINTMENT_DT, 111) " & _
                                  "					+ ' ' " & _
                                  "					+ ISNULL(APPOINTMENT_TIME, '00:00') " & _
                                  "				) AS APPOINTMENT_TIME, " & _
                                  "			LCT_NM, " & _
                                  "			COUNT(SLIP_CD) AS MEISAICNT " & _
                                  "		FROM LTI_LENDPREPARE_DETAIL " & _
                                  "		WHERE DEL_FLG=@DEL_FLG " & _
                                  "		AND PATIENT_NO=@PATIENTNO " & _
                                  "		AND MNGITEM_CD=@MNGITEM_CD " & _
                                  "		AND SERIAL_NO=@SERIAL_NO " & _
                                  "		GROUP BY SLIP_CD, LCT_NM " & _
                                  "	) AS SUB1 ON MAIN.SLIP_CD=SUB1.SLIP_CD" & _
                                  " WHERE ISNULL(SUB1.SLIP_CD,'') <> ''" & _
                                  " AND (@DISPTYPE = 0 OR (CASE " & _
                                  "		WHEN SUBSTRING(MAIN.SLIP_CD,1,1)=@PREPARETYPE " & _
                                  "			THEN 1 " & _
                                  "			ELSE 2 " & _
                                  "	END) = @DISPTYPE)" & _
                                  " ORDER BY SORT1, SORT2 DESC, SLIP_CD")
                        ' SERIAL_NO is declared with a different parameter type code from the two
                        ' string parameters. Its Long value is sent as a Decimal.
                        .setParamDa("@PATIENTNO", 5)
                        .setParamDa("@MNGITEM_CD", 5)
                        .setParamDa("@SERIAL_NO", 0)
                        .setValDa("@PATIENTNO", m_InValuePatientNo)
                        .setValDa("@MNGITEM_CD", m_InValueMngCode)
                        .setValDa("@SERIAL_NO", CDec(m_InValueSerialNo))
                    Else
                        ' All-slips branch. Details are grouped only by SLIP_CD, so each slip
                        ' appears once. MAX picks the latest appointment text, built as the date
                        ' in style 111, a space, and the time or '00:00' when the time is NULL.
                        ' LCT_NM comes from one detail whose text equals that maximum, chosen by
                        ' PATIENT_NO and MNGITEM_CD ascending, then SERIAL_NO descending.
                        .setSQLDa(" SELECT " & _
                                  "	CASE " & _
                                  "		WHEN SUBSTRING(MAIN.SLIP_CD,1,1)=@PREPARETYPE " & _
                                  "			THEN 1 " & _
                                  "			ELSE 2 " & _
                                  "	END SORT1, " & _
                                  "	CASE " & _
                                  "		WHEN SUBSTRING(MAIN.SLIP_CD,1,1)=@PREPARETYPE " & _
                                  "			THEN RESULT_DT " & _
                                  "			ELSE CONVERT(NVARCHAR,APPOINTMENT_TIME, 111) " & _
                                  "	END SORT2, " & _
                                  "	MAIN.SLIP_CD, MAIN.RESULT_DT, MAIN.RESULTUSER_CD, MAIN_STAFF.STAFF_NM AS RESULTUSER_NAME, MAIN_STAFF.DSPORDER AS RESULTUSER_DSPORDER, " & _
                                  "	SUB1.LCT_NM, SUB1.APPOINTMENT_TIME, SUB1.MEISAICNT" & _
                                  " FROM " & _
                                  "	LTI_LENDPREPARE AS MAIN " & _
                                  "	LEFT JOIN XTM_STAFF AS MAIN_STAFF ON MAIN.RESULTUSER_CD=MAIN_STAFF.STAFF_CD " & _
                                  "	LEFT JOIN ( " & _
                                  "		SELECT " & _
                                  "			MAIN2.SLIP_CD, " & _
                                  "			MAX(CONVERT(NVARCHAR, MAIN2.APPOINTMENT_DT, 111) " & _
                                  "					+ ' ' " & _
                                  "					+ ISNULL(MAIN2.APPOINTMENT_TIME, '00:00') " & _
                                  "				) AS APPOINTMENT_TIME, " & _
                                  "			( SELECT TOP 1 LCT_NM FROM LTI_LENDPREPARE_DETAIL SUB2 " & _
                                  "			  WHERE " & _
                                  "				SUB2.SLIP_CD=MAIN2.SLIP_CD AND " & _
                                  "				CONVERT(NVARCHAR, SUB2.APPOINTMENT_DT, 111) " & _
                                  "					+ ' ' " & _
                                  "					+ ISNULL(SUB2.APPOINTMENT_TIME, '00:00') = " & _
                                  "				MAX(CONVERT(NVARCHAR, MAIN2.APPOINTMENT_DT, 111) " & _
                                  "					+ ' ' " & _
                                  "					+ ISNULL(MAIN2.APPOINTMENT_TIME, '00:00') " & _
                                  "				) " & _
                                  "			  ORDER BY " & _
                                  "				PATIENT_NO ASC, MNGITEM_CD ASC, SERIAL_NO DESC " & _
                                  "			) LCT_NM, " & _
                                  "			COUNT(MAIN2.SLIP_CD) AS MEISAICNT " & _
                                  "		FROM LTI_LENDPREPARE_DETAIL MAIN2 " & _
                                  "		WHERE MAIN2.DEL_FLG=@DEL_FLG " & _
                                  "		GROUP BY MAIN2.SLIP_CD " & _
                                  "	) AS SUB1 ON MAIN.SLIP_CD=SUB1.SLIP_CD" & _
                                  " WHERE ISNULL(SUB1.SLIP_CD,'') <> ''" & _
                                  " AND (@DISPTYPE = 0 OR (CASE " & _
                                  "		WHEN SUBSTRING(MAIN.SLIP_CD,1,1)=@PREPARETYPE " & _
                                  "			THEN 1 " & _
                                  "			ELSE 2 " & _
                                  "	END) = @DISPTYPE)" & _
                                  " ORDER BY SORT1, SORT2 DESC, SLIP_CD")
                    End If
                    ' These parameters are used by both SQL texts, so they are set after the
                    ' branch.
                    .setParamDa("@PREPARETYPE", 5)
                    .setParamDa("@DEL_FLG", 5)
                    .setParamDa("@DISPTYPE", 0)
                    .setValDa("@PREPARETYPE", CST_L_PREPARE_TYPE)
                    ' With CST_FLG_OFF, only details not marked deleted are counted. fncExecDel
                    ' sets the flag to CST_FLG_ON instead.
                    .setValDa("@DEL_FLG", CST_FLG_OFF)
                    ' Select Case True runs the first case whose radio button is checked. If none
                    ' is checked, the Case Else branch shows all slips.
                    Select Case True
                        Case rdo001PRINELIN010F120.Checked
                            .setValDa("@DISPTYPE", CInt(Enum_DispType.ePrepare))
                        Case rdo002PRINELIN010F120.Checked
                            .setValDa("@DISPTYPE", CInt(Enum_DispType.eAppointment))
                        Case Else
                            ' If 0 became NULL, both "@DISPTYPE = 0" and the CASE comparison would
                            ' be unknown, and the query would return no rows.
                            .setValDa("@DISPTYPE", CInt(Enum_DispType.eAll), False)   '0 は NULL にしない
                    End Select
                    'SELECTの実行(データセットに取得)
                    .execQueryDa(getPrepareData)
                End With
            End Using
        Catch ex As Exception
            Throw
        Finally
            prepareType = Nothing
        End Try
    End Function

    ''' <summary>
    ''' グリッドの行を取得する
    ''' </summary>
    ''' <param name="dgv">対象グリッド</param>
    ''' <returns>行インデックスを返す</returns>
    ''' <remarks></remarks>
    Private Function getCurrentRow(ByVal dgv As DataGridView) As Integer
        ' Returns the index of the current row, or -1 when there are no rows. Callers treat -1 as
        ' an empty list.
        Try
            '行が存在しない場合
            If dgv.Rows.Count = 0 Then Return -1
            ' CurrentRow.Index is the grid's current row position.
            Return dgv.CurrentRow.Index
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Function

    ''' <summary>
    ''' このフォームの終了処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EndProc(ByVal pReturnValue As XCM.frmBase.Enum_FormReturn)

        ' Every way of leaving the form goes through this method. The window close box is the
        ' exception and falls back to the default CANCEL.
        log(clsSysMst.logLevel.logNML, "EndProc", "終了処理 START")
        Try
            '戻り値設定
            m_OutValueReturn = pReturnValue

            ' Turns off automatic validation so that closing does not run validation on the
            ' focused control first.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable

            'この画面を閉じる
            Me.Close()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' ソート用値リスト設定
    ''' （検索後のソートに使用する列と、その方法を指定
    ''' 例：
    ''' m_cliGridSort.Add("列名前", ソート項目の配列)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setGridSortCriteria()

        ' Each Add pairs a column's data property name with its list of sort keys, in order, all
        ' ascending. For example, clicking the SORT2 column sorts by SORT2 and then SORT1.
        log(clsSysMst.logLevel.logNML, "setGridSortCriteria", "ソート配列設定処理")

        Dim arysort As ArrayList = Nothing
        Try
            arysort = New ArrayList
            ' SLIP_CD comes first, then SORT1 and SORT2.
            arysort.Add(New DictionaryEntry("SLIP_CD", XSP.clsGridSort.Enum_SortType.ASC)) '伝票CD順
            arysort.Add(New DictionaryEntry("SORT1", XSP.clsGridSort.Enum_SortType.ASC)) '予備予約順
            arysort.Add(New DictionaryEntry("SORT2", XSP.clsGridSort.Enum_SortType.ASC)) '予定日順
            m_cliGridSort.Add("SLIP_CD", arysort)
            arysort = New ArrayList
            ' For the date column, slips with the same SORT2 value are separated by SORT1.
            arysort.Add(New DictionaryEntry("SORT2", XSP.clsGridSort.Enum_SortType.ASC)) '予定日順
            arysort.Add(New DictionaryEntry("SORT1", XSP.clsGridSort.Enum_SortType.ASC)) '予備予約順
            m_cliGridSort.Add("SORT2", arysort)
            arysort = New ArrayList
            ' The location column sorts by location name, then by the group and the date value.
            arysort.Add(New DictionaryEntry("LCT_NM", XSP.clsGridSort.Enum_SortType.ASC)) '部門場所名称順
            arysort.Add(New DictionaryEntry("SORT1", XSP.clsGridSort.Enum_SortType.ASC)) '予備予約順
            arysort.Add(New DictionaryEntry("SORT2", XSP.clsGridSort.Enum_SortType.ASC)) '予定日順
            m_cliGridSort.Add("LCT_NM", arysort)
            arysort = New ArrayList
            ' The detail-count column sorts by MEISAICNT first.
            arysort.Add(New DictionaryEntry("MEISAICNT", XSP.clsGridSort.Enum_SortType.ASC)) '明細数順
            arysort.Add(New DictionaryEntry("SORT1", XSP.clsGridSort.Enum_SortType.ASC)) '予備予約順
            arysort.Add(New DictionaryEntry("SORT2", XSP.clsGridSort.Enum_SortType.ASC)) '予定日順
            m_cliGridSort.Add("MEISAICNT", arysort)
            arysort = New ArrayList
            ' The processing-date column sorts by RESULT_DT first.
            arysort.Add(New DictionaryEntry("RESULT_DT", XSP.clsGridSort.Enum_SortType.ASC)) '処理日順
            arysort.Add(New DictionaryEntry("SORT1", XSP.clsGridSort.Enum_SortType.ASC)) '予備予約順
            arysort.Add(New DictionaryEntry("SORT2", XSP.clsGridSort.Enum_SortType.ASC)) '予定日順
            m_cliGridSort.Add("RESULT_DT", arysort)
            arysort = New ArrayList
            ' The column bound to RESULTUSER_NAME sorts by the staff display order and staff code,
            ' not by the name text.
            arysort.Add(New DictionaryEntry("RESULTUSER_DSPORDER", XSP.clsGridSort.Enum_SortType.ASC)) '職員表示順順
            arysort.Add(New DictionaryEntry("RESULTUSER_CD", XSP.clsGridSort.Enum_SortType.ASC)) '職員コード順
            arysort.Add(New DictionaryEntry("SORT1", XSP.clsGridSort.Enum_SortType.ASC)) '予備予約順
            arysort.Add(New DictionaryEntry("SORT2", XSP.clsGridSort.Enum_SortType.ASC)) '予定日順
            ' The key is RESULTUSER_NAME, the grid column's data property, even though that column
            ' is not among the sort keys.
            m_cliGridSort.Add("RESULTUSER_NAME", arysort)
        Catch ex As Exception
            Throw
        Finally
            ' Only the local reference is released. Each list was already handed to m_cliGridSort.
            arysort = Nothing
        End Try
    End Sub

#End Region

#Region "画面レベルファンクションキーオーバーライド"
    ''' <summary>
    ''' F7 confirms the current row, just like the confirm button.
    ''' </summary>
    Public Overrides Function F7KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F7KeyProc", "F7キーイベント START")
        Try
            fncExecEnter()
            ' Reached only when fncExecEnter does not throw.
            Return True
        Catch ex As Exception
            ErrorProc(ex)
        End Try
    End Function

    ''' <summary>
    ''' F5 starts the delete, just like the delete button, including the confirmation prompt.
    ''' </summary>
    Public Overrides Function F5KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F5KeyProc", "F7キーイベント START")
        Try
            fncExecDel()
            Return True
        Catch ex As Exception
            ErrorProc(ex)
        End Try
    End Function

    ''' <summary>
    ''' F12 closes with CANCEL, just like the close button.
    ''' </summary>
    Public Overrides Function F12KeyProc() As Boolean
        log(clsSysMst.logLevel.logNML, "F12KeyProc", "F12キーイベント START")
        Try
            EndProc(XCM.frmBase.Enum_FormReturn.CANCEL)
        Catch ex As Exception
            ErrorProc(ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' (オーバーライド）
    ''' EnterProc
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function EnterProc() As Boolean
        ' When the grid has focus, Enter confirms the current row. On other controls the base
        ' class behavior applies.
        log(clsSysMst.logLevel.logNML, "EnterProc", "ＥＮＴＥＲキー押下 Start")
        Try
            'コントロールごとの処理
            With Me.ActiveControl
                ' Picks the behavior by the name of the active control.
                Select Case .Name
                    Case Me.dgv004PRINELIN010F120.Name
                        '列が設定されていない場合は遷移処理を行わない
                        If dgv004PRINELIN010F120.CurrentCell Is Nothing OrElse dgv004PRINELIN010F120.CurrentCell.ColumnIndex < 0 OrElse dgv004PRINELIN010F120.CurrentCell.RowIndex < 0 Then
                            Return MyBase.EnterProc()
                        Else
                            fncExecEnter()
                        End If
                        ' Returned whether fncExecEnter closed the form or returned early.
                        Return True
                    Case Else
                        Return MyBase.EnterProc()
                End Select
            End With
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "プロセス・ファンクション"
    ''' <summary>public plow repaint(override)</summary>
    ''' <remarks>
    ''' 再描画<br></br>
    ''' </remarks>
    Public Overrides Sub repaint()
        log(clsSysMst.logLevel.logNML, "repaint", "画面描画 START")
        ' Layout is suspended while the table is rebuilt. Finally always resumes it, even when the
        ' query throws.
        Me.SuspendLayout()
        Dim clsStyle As DataGridViewCellStyle = Nothing '行の高さ変更用style
        Try
            clsStyle = New DataGridViewCellStyle
            ' m_daKasiDai is Nothing before Load and after FormClosing, so a repaint at either
            ' time does nothing.
            If m_daKasiDai IsNot Nothing Then   'メニューから開いた（Owner なし）場合も Load 後なら一覧を読む
                If Me.m_daKasiDai.Rows.Count > 0 Then Me.m_daKasiDai.Rows.Clear()
                ' Clears the rows already shown before the new query result is bound.
                If Me.dgv004PRINELIN010F120.Rows.Count > 0 Then Me.dgv004PRINELIN010F120.Rows.Clear()
                Me.dgv004PRINELIN010F120.ReadOnly = True
                ' Only the columns defined in the designer are shown. The query's extra columns,
                ' such as SORT1, SORT2 and RESULTUSER_DSPORDER, stay in the table for sorting
                ' only.
                Me.dgv004PRINELIN010F120.AutoGenerateColumns = False
                ' Replaces the table with a new query result that uses the current radio-button
                ' filter.
                m_daKasiDai = getPrepareData()
                ' The confirm and delete buttons are enabled only when at least one row came back.
                ' fncExecEnter and fncExecDel check these flags.
                If Me.m_daKasiDai IsNot Nothing AndAlso m_daKasiDai.Rows.Count > 0 Then
                    Me.dgv004PRINELIN010F120.DataSource = m_daKasiDai
                    Me.btn005PRINELIN000F010.Enabled = True
                    Me.btn006PRINELIN000F010.Enabled = True
                Else
                    ' With no rows, the table is not bound to the grid and both actions are turned
                    ' off.
                    Me.btn005PRINELIN000F010.Enabled = False
                    Me.btn006PRINELIN000F010.Enabled = False
                End If
            End If
        Catch ex As Exception
            Throw
        Finally
            ' Paired with SuspendLayout above.
            Me.ResumeLayout()
            clsStyle = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 画面遷移から戻ってきたときの処理
    ''' </summary>
    ''' <param name="ret">戻り値</param>
    ''' <remarks></remarks>
    Public Overrides Sub rcvData(ByVal ret As XCM.frmBase.Enum_FormReturn, ByVal de As System.Collections.DictionaryEntry)
        ' Runs when a form opened from here through nextForm returns. de.Key names the form that
        ' sent the data.
        log(clsSysMst.logLevel.logNML, "rcvData", "画面遷移から戻ってきたときの処理 START")

        Try
            Select Case de.Key
                ' Only a return keyed with PRINELIN010F010's type name disposes the held details form.
                ' Any other key leaves it alive.
                Case (GetType(PRINELIN010F010).Name)
                    '貸出入力画面から戻ってきた場合
                    If Not m_frmPRINELIN010F130 Is Nothing Then
                        ' Disposes the held detail form and clears the field, so the next
                        ' slip-code click creates a new one.
                        m_frmPRINELIN010F130.Dispose()
                        m_frmPRINELIN010F130 = Nothing
                    End If
            End Select
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

End Class

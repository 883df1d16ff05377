' Lets the user pick an admission or a department entry for one patient and hands the choice back
' to the calling form. Load reads the managed-item definition, the patient's admission rows and
' all of the patient's department rows, then picks the mode from UNIT_CD of the first definition
' row. Shown binds the admission grid, and each admission selection refills the department grid
' with that admission's rows only. Double-click, the confirm buttons, F7 and Enter call execEnter,
' which checks the grid for the current mode and builds m_pReturnClass. EndProc then sets
' m_returnFlg and closes, and FormClosing tells the owner form OK or CANCEL.
Imports XCM.clsComFnc

''' <summary>
''' Selection dialog for one patient. When UNIT_CD of the managed item definition is not "0", the
''' user confirms an admission and only the admission grid is shown. When it is "0", the user
''' confirms a department entry within the selected admission. The choice goes back to the owner
''' form as a clsPRINELIN010 when the form closes.
''' </summary>
Public Class PRINELIN010F140
    Inherits PRINELIN000F010

#Region " Private Variable "

    ''' <summary>入退院データテーブル</summary>
    Private m_pdtHistory As DataTable
    ''' <summary>科歴データテーブル</summary>
    Private m_pdtCh As DataTable
    ''' <summary>選択された入院番号</summary>
    Private m_pSelectHistoryNo As Integer = 0
    ''' <summary>選択された科歴番号</summary>
    Private m_pSelectChNo As Integer = 0
    ''' <summary>戻り値クラス</summary>
    Private m_pReturnClass As clsPRINELIN010

    ''' <summary>
    ''' Owner form cast in Load; FormClosing selects it and passes it the result, so the dialog must
    ''' be opened with an XCM.frmBase owner.
    ''' </summary>
    Private m_frm As XCM.frmBase = Nothing

    ''' <summary>
    ''' Patient number from the constructor; it filters both history queries and is copied into the
    ''' return object.
    ''' </summary>
    Private m_PatientNo As String = Nothing

    ''' <summary>
    ''' Key for reading the definition rows; also shown in the error message when none exist.
    ''' </summary>
    Private m_MngItemCd As String = Nothing
    ''' <summary>
    ''' Only the first row is ever read, through getMngDefinitionRow, for its UNIT_CD and
    ''' DATATYPE_CD columns.
    ''' </summary>
    Private m_dtMngItemDefinition As DataTable = Nothing
    ''' <summary>戻り値クラスをset</summary>
    Private m_returnFlg As Boolean = False

    ''' <summary>グリッドのソートクラス</summary>
    Private m_cliGridSort As XSP.clsGridSort
    ''' <summary>共有クラス</summary>
    Private m_cliCom As XSP.clsCom

#End Region

#Region " Constructer "
    ''' <summary>
    ''' Only stores the arguments; nothing is read from the database until Load, so both values must
    ''' be final before the form is shown.
    ''' </summary>
    Public Sub New(ByVal patientNo As String, ByVal mngitemcd As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

        m_PatientNo = patientNo
        m_MngItemCd = mngitemcd

    End Sub

#End Region

#Region " Method "

    '**********************************
    ' 画面イベント
    '**********************************
#Region " 画面イベント "
    ''' <summary>
    ''' 画面ロード時イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub PRINELIN010F140_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        log(XCM.clsSysMst.logLevel.logNML, "PRINELIN010F140_Load", "画面ロード時イベント Start")

        Dim cliGridStyle As XSP.clsGridStyle
        Dim paramName As String = Nothing

        Dim cliMIM_DEFINITION As XSP.clsLTM_MNGITEM_DEFINITION

        Dim dtMngItemDefinition As DataTable = Nothing

        Try

            cliGridStyle = New XSP.clsGridStyle
            Me.m_cliGridSort = New XSP.clsGridSort
            Me.m_cliCom = New XSP.clsCom

            ' Cast once here and reused at close; the error paths below cast Owner again to set
            ' the cancel flag.
            m_frm = CType(Owner, XCM.frmBase)

            cliMIM_DEFINITION = New XSP.clsLTM_MNGITEM_DEFINITION(Me._userID)

            '画面変数の宣言
            m_pdtHistory = New DataTable
            m_pdtCh = New DataTable
            m_pSelectHistoryNo = 0
            m_pSelectChNo = 0

            ' Both grids have a patient-number column, and its header caption comes from the
            ' environment setting, not the designer.
            paramName = XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.PATIENT_NO)
            c02002PRINELIN010F140.HeaderText = paramName
            c02006PRINELIN010F140.HeaderText = paramName

            Using cliDB As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)

                ' Reads every definition row for the managed-item code; everything after this
                ' depends on there being at least one.
                m_dtMngItemDefinition = cliMIM_DEFINITION.getMNGITEM_DEFINITION_ALL(cliDB, m_MngItemCd)

                ' With no definition row there is no mode to choose, so the owner is flagged as
                ' cancelled and the form closes. Exit Try skips the queries and grid setup, and
                ' because m_pReturnClass is still Nothing the close reports CANCEL.
                If m_dtMngItemDefinition.Rows.Count = 0 Then
                    showMsg("E0011", "明細一括作成マスタの設定を行ってください。(管理物コード=" & m_MngItemCd & ")", Nothing)
                    DirectCast(Me.Owner, XCM.frmBase).setCancelFlg(True)

                    ' 終了処理
                    EndProc()
                    Exit Try
                End If

                '入退院歴情報の取得
                Using cliMTI_HSP As New XSP.clsMTI_HSP

                    m_pdtHistory = cliMTI_HSP.getHspPlusPatientDa(cliDB, m_PatientNo)

                    '入院患者の退院日項目が未設定の場合は取得対象から除外する
                    If CStr(1).Equals(Me.getMngDefinitionRow()("DATATYPE_CD").ToString) Then

                        Dim fflg As Integer
                        For fflg = m_pdtHistory.Rows.Count - 1 To 0 Step -1
                            If String.IsNullOrEmpty(m_pdtHistory.Rows(fflg)("OUT_HSP_DT").ToString) Then
                                m_pdtHistory.Rows.RemoveAt(fflg)
                            End If
                        Next

                        '変更を反映.
                        m_pdtHistory.AcceptChanges()

                    End If

                End Using

                '科歴情報の取得
                Using cliMTI_CH As New XSP.clsMTI_CH

                    ' Loads department rows for every admission of the patient; setChList later
                    ' shows only those of the selected admission.
                    m_pdtCh = cliMTI_CH.getChPlusPatientDa(cliDB, m_PatientNo)

                End Using

            End Using

            'データの種別によって、表示するグリッドを変わる
            If Me.getMngDefinitionRow().Item("UNIT_CD") <> CStr(0) Then

                '入退院管理
                btn005PRINELIN010F140.Visible = False
                dgv006PRINELIN010F140.Visible = False
                lbl004PRINELIN010F140.Visible = False

                '画面大きさを設定する
                Me.Size = New Size(Me.Width, Me.Height - (dgv006PRINELIN010F140.Bottom - dgv002PRINELIN010F140.Bottom))

            Else
                '入退院歴、科歴管理
                btn002PRINELIN010F140.Visible = False

            End If

            ' Both grids get their height setting, including the one hidden in admission mode.
            cliGridStyle.setGridHeight(dgv002PRINELIN010F140)
            cliGridStyle.setGridHeight(dgv006PRINELIN010F140)

        Catch ex As Exception

            ' Any load failure also cancels on the owner and closes, so the owner never waits on a
            ' half-built dialog.
            ErrorProc(ex, True)

            DirectCast(Me.Owner, XCM.frmBase).setCancelFlg(True)

            '終了処理
            EndProc()

        Finally
            cliGridStyle = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 画面オープン時イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub MEN040F020_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

        ' Grid binding is deferred to Shown, after Load has chosen the mode and set the form size.
        log(XCM.clsSysMst.logLevel.logNML, "MEN040F020_Shown", "画面オープン時イベント Start")

        Try

            ' Fills both grids and places the department cursor before focus moves to the
            ' admission grid.
            setHistoryList()

            dgv002PRINELIN010F140.Focus()

        Catch ex As Exception

            ErrorProc(ex, True)

            '終了処理
            EndProc()

        End Try
    End Sub

    ''' <summary>
    ''' 「入退院歴情報」行変更時イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"> </param>
    Private Sub dgv002PRINELIN010F140_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv002PRINELIN010F140.SelectionChanged

        ' Each new current admission row updates m_pSelectHistoryNo from column c01002, rebuilds
        ' the department grid for that admission, applies the default department cursor and moves
        ' focus to the department grid.
        log(XCM.clsSysMst.logLevel.logDBG, System.Reflection.MethodBase.GetCurrentMethod().Name, "「入退院歴情報」行変更時イベント Start")

        Try

            With dgv002PRINELIN010F140

                If .CurrentRow IsNot Nothing AndAlso .CurrentRow.Index > -1 Then
                    m_pSelectHistoryNo = .Rows(.CurrentRow.Index).Cells(c01002PRINELIN010F140.Name).Value
                End If

            End With

            setChList(False)

            'デフォルトカーソル位置を設定する
            setChListCursor()

            dgv006PRINELIN010F140.Focus()

        Catch ex As Exception

            ErrorProc(ex, True)

        End Try

    End Sub

    ''' <summary>
    ''' ヘッダークリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub dgv_ColumnHeaderMouseClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv002PRINELIN010F140.ColumnHeaderMouseClick, dgv006PRINELIN010F140.ColumnHeaderMouseClick

        ' Shared by both grids; the sort rule is rebuilt on each click, so only the clicked column
        ' has an entry in m_cliGridSort.
        log(XCM.clsSysMst.logLevel.logNML, "dgv_ColumnHeaderMouseClick", "ヘッダークリック START")

        Me.Cursor = Cursors.WaitCursor

        Dim sortList As ArrayList = Nothing

        Try

            sortList = New ArrayList

            m_cliGridSort.Clear()

            ' The clicked column's data property goes first with sort type NONE, then the grid's
            ' own number column ascending: HSP_HISTORY_NO for admissions, CH_NO for departments.
            sortList.Add(New DictionaryEntry(DirectCast(sender, DataGridView).Columns(e.ColumnIndex).DataPropertyName, XSP.clsGridSort.Enum_SortType.NONE))

            If DirectCast(sender, DataGridView).Name = dgv002PRINELIN010F140.Name Then
                sortList.Add(New DictionaryEntry("HSP_HISTORY_NO", XSP.clsGridSort.Enum_SortType.ASC))
            Else
                sortList.Add(New DictionaryEntry("CH_NO", XSP.clsGridSort.Enum_SortType.ASC))
            End If

            m_cliGridSort.Add(DirectCast(sender, DataGridView).Columns(e.ColumnIndex).Name, sortList)

            m_cliGridSort.SortRow(DirectCast(sender, DataGridView), DirectCast(sender, DataGridView).Columns(e.ColumnIndex).Name, e.ColumnIndex)

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally

            ' The wait cursor is reset here so that a failed sort does not leave it on.
            Me.Cursor = Cursors.Default

            If sortList IsNot Nothing Then
                sortList.Clear()
            End If
            sortList = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' 「入退院歴一覧」ダブルクリック時イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"> </param>
    Private Sub dgv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv002PRINELIN010F140.DoubleClick, dgv006PRINELIN010F140.DoubleClick

        ' A double-click confirms the same way as the confirm button, but only on a grid that can
        ' confirm in the current mode and only when a row is current.
        log(XCM.clsSysMst.logLevel.logNML, "dgv_DoubleClick", "「一覧」ダブルクリック時イベント Start")

        Try
            With DirectCast(sender, DataGridView)

                ' When UNIT_CD is not "0" both grids go on to confirm. In department mode a
                ' double-click on the admission grid only chooses the admission and returns here.
                If Me.getMngDefinitionRow().Item("UNIT_CD") <> CStr(0) Then

                Else
                    If .Name = dgv002PRINELIN010F140.Name Then
                        Exit Sub
                    End If
                End If

                ' An unbound or empty grid, or one with no current cell, does nothing instead of
                ' raising the execEnter messages.
                If .DataSource Is Nothing OrElse DirectCast(.DataSource, DataTable).Rows.Count <= 0 Then
                    Exit Sub
                End If

                If .CurrentCell Is Nothing OrElse .CurrentCell.ColumnIndex < 0 OrElse .CurrentCell.RowIndex < 0 Then
                    Exit Sub
                End If

            End With

            '確定処理
            If Me.execEnter Then

                '終了処理
                EndProc()

            End If

        Catch ex As Exception

            ErrorProc(ex, True)

        End Try

    End Sub

    ''' <summary>
    ''' 閉じる処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btn007PRINELIN000F010_Click(sender As Object, e As System.EventArgs) Handles btn007PRINELIN000F010.Click

        ' No confirm runs here; in the normal flow m_pReturnClass is still Nothing, so the close
        ' reports CANCEL.
        log(XCM.clsSysMst.logLevel.logNML, "btn007PRINELIN000F010_Click", "閉じる処理 START")

        Try

            EndProc()

        Catch ex As Exception

            ErrorProc(ex, True)

        End Try

    End Sub

    ''' <summary>
    ''' 画面クローズ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub PRINELIN010F140_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Reports the result to the owner on every close path, whether it comes from EndProc, the
        ' close button, F12 or an error.
        log(XCM.clsSysMst.logLevel.logNML, System.Reflection.MethodBase.GetCurrentMethod().Name, "画面クローズ START")

        Dim ReturnValue As New DictionaryEntry

        Try

            ' The return value pairs this form's Name with m_pReturnClass, which is Nothing when
            ' nothing was confirmed.
            ReturnValue = New DictionaryEntry(Me.Name, m_pReturnClass)

            setCloseFlg()

            m_frm.Select()

            '戻り値クラスの値を設定する
            If m_returnFlg Then
                m_frm.backForm(True, XCM.frmBase.Enum_FormReturn.OK, ReturnValue)
            Else
                m_frm.backForm(False, XCM.frmBase.Enum_FormReturn.CANCEL, ReturnValue)
            End If

            ' The tables are disposed only after backForm has run; the grid bindings are cleared
            ' in Finally.
            If m_pdtHistory IsNot Nothing Then
                m_pdtHistory.Dispose()
            End If

            If m_pdtCh IsNot Nothing Then
                m_pdtCh.Dispose()
            End If

        Catch ex As Exception

            ErrorProc(ex, True)

        Finally
            ReturnValue = Nothing
            m_pdtHistory = Nothing
            m_pdtCh = Nothing
            dgv002PRINELIN010F140.DataSource = Nothing
            dgv006PRINELIN010F140.DataSource = Nothing
            m_cliCom = Nothing
        End Try

    End Sub

    '確定
    Private Sub btn002PRINELIN010F140_Click(sender As System.Object, e As System.EventArgs) Handles btn005PRINELIN010F140.Click, btn002PRINELIN010F140.Click

        ' Handles both confirm buttons; Load hides one of them, so only the button for the current
        ' mode can be clicked.
        log(XCM.clsSysMst.logLevel.logNML, "btn002PRINELIN010F140_Click", "確定ボタン START")

        Try
            '確定処理
            If Me.execEnter() Then

                '終了処理
                EndProc()

            End If

        Catch ex As Exception

            ErrorProc(ex, True)

        End Try
    End Sub

#End Region

    ''' <summary>
    ''' 「科歴一覧」デフォルトカーソル位置を設定する
    ''' </summary>
    Private Sub setChListCursor()

        ' Only in department mode: moves the cursor to the first department row whose flag column
        ' holds "-1". DATATYPE_CD "0" checks HSP_FLG and "1" checks OUT_HSP_FLG. With no match, or
        ' another data type, the row 0 selection from setChList stays.
        log(XCM.clsSysMst.logLevel.logDBG, "setChListCursor", "データ種別を判断して、デフォルトカーソル位置を設定する START")

        Dim dgvrow As DataGridViewRow
        Dim flg As Integer

        Try

            If Me.getMngDefinitionRow().Item("UNIT_CD").ToString = CStr(0) Then
                For flg = 0 To dgv006PRINELIN010F140.Rows.Count - 1

                    dgvrow = dgv006PRINELIN010F140.Rows(flg)

                    Select Case Me.getMngDefinitionRow()("DATATYPE_CD").ToString()
                        Case CStr(0)
                            If dgvrow.DataBoundItem("HSP_FLG").ToString() = CStr(-1) Then
                                ' The method stops at the first match, so if several rows hold
                                ' "-1" the earliest in grid order wins.
                                m_cliCom.setFirstCellSelect(dgv006PRINELIN010F140, dgvrow, -1)
                                Exit Sub
                            End If
                        Case CStr(1)
                            If dgvrow.DataBoundItem("OUT_HSP_FLG").ToString() = CStr(-1) Then
                                m_cliCom.setFirstCellSelect(dgv006PRINELIN010F140, dgvrow, -1)
                                Exit Sub
                            End If
                        Case Else
                    End Select

                Next flg
            End If

        Catch ex As Exception

            Throw

        End Try

    End Sub

    ''' <summary>
    ''' Returns the first definition row; it throws if the table is empty, which Load checks before
    ''' its first call.
    ''' </summary>
    Private Function getMngDefinitionRow() As DataRow
        Try

            Return m_dtMngItemDefinition.Rows(0)

        Catch ex As Exception

            Throw

        End Try
    End Function

    ''' <summary>
    ''' 「入退院歴情報」一覧表示
    ''' </summary>
    Private Sub setHistoryList()

        log(XCM.clsSysMst.logLevel.logDBG, "setHistoryList", "入退院歴情報一覧表示 Start")

        Try

            With dgv002PRINELIN010F140

                .ReadOnly = True
                .AutoGenerateColumns = False
                .DataSource = m_pdtHistory

                ' With no admissions the selected number stays 0, and the department grid is
                ' filtered on that value.
                If DirectCast(.DataSource, DataTable).Rows.Count > 0 Then
                    .Rows(0).Selected = True
                    m_pSelectHistoryNo = .Rows(.CurrentRow.Index).Cells(c01002PRINELIN010F140.Name).Value
                End If

            End With

            setChList(False)

            'デフォルトカーソル位置を設定する
            setChListCursor()

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 「科歴一覧」一覧表示
    ''' </summary>
    ''' <param name="allFlg">入院si選択のflg</param>
    Private Sub setChList(ByVal allFlg As Boolean)

        ' Copies rows of m_pdtCh into a fresh table with the same columns and binds it to the
        ' department grid. With allFlg False only rows whose HSP_HISTORY_NO equals
        ' m_pSelectHistoryNo are copied; with True every row is. For example, selected admission 2
        ' and rows numbered 1, 2 and 2 give two rows.
        log(XCM.clsSysMst.logLevel.logDBG, "setChList", "科歴情報一覧表示 Start")

        '全科歴情報入力データテーブル
        Dim pdtChBuff As New DataTable

        Try

            ' If the department table was never loaded, the grid keeps whatever it was bound to
            ' before.
            If m_pdtCh IsNot Nothing Then

                'DataColumn情報の作成
                pdtChBuff = m_pdtCh.Clone()

                '入退院単位で科歴情報からデータテーブル作成
                With m_pdtCh
                    For i As Integer = 0 To .Rows.Count - 1

                        If allFlg = False AndAlso
                           m_pSelectHistoryNo <> .Rows(i).Item("HSP_HISTORY_NO") Then
                            Continue For
                        End If

                        pdtChBuff.ImportRow(m_pdtCh.Rows(i))

                    Next

                    '科歴一覧にデータセット
                    With dgv006PRINELIN010F140

                        .ReadOnly = True
                        .AutoGenerateColumns = False
                        ' The grid holds the new table, so clearing the local variable in Finally
                        ' leaves the display intact.
                        .DataSource = pdtChBuff

                        If DirectCast(.DataSource, DataTable).Rows.Count > 0 Then
                            .Rows(0).Selected = True
                            m_pSelectChNo = .Rows(.CurrentRow.Index).Cells(c01006PRINELIN010F140.Name).Value
                        End If

                    End With

                End With

            End If

        Catch ex As Exception
            Throw
        Finally
            pdtChBuff = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 確定処理
    ''' </summary>
    Private Function execEnter() As Boolean

        ' flg True means department mode. Only the grid for the current mode is checked: an empty
        ' grid shows E0003 and a grid with no current cell shows E0014, and both return False so
        ' the form stays open. On success a new return object is built and True is returned;
        ' callers must then call EndProc to close and report it.
        log(XCM.clsSysMst.logLevel.logDBG, "execEnter", "確定処理 Start")

        Dim flg As Boolean = True

        Try

            If Me.getMngDefinitionRow().Item("UNIT_CD") <> CStr(0) Then
                flg = False
            End If

            If flg Then
                '科歴情報が空の場合
                If dgv006PRINELIN010F140.DataSource Is Nothing OrElse DirectCast(dgv006PRINELIN010F140.DataSource, DataTable).Rows.Count <= 0 Then
                    showMsg("E0003", "科歴情報が０件の", "処理", Nothing)
                    Return False
                End If
                If dgv006PRINELIN010F140.CurrentCell Is Nothing OrElse dgv006PRINELIN010F140.CurrentCell.ColumnIndex < 0 OrElse dgv006PRINELIN010F140.CurrentCell.RowIndex < 0 Then
                    showMsg("E0014", "科歴情報", Nothing)
                    Return False
                End If
            Else
                '入退院情報が空の場合
                If dgv002PRINELIN010F140.DataSource Is Nothing OrElse DirectCast(dgv002PRINELIN010F140.DataSource, DataTable).Rows.Count <= 0 Then
                    showMsg("E0003", "入退院情報が０件の", "処理", Nothing)
                    Return False
                End If
                If dgv002PRINELIN010F140.CurrentCell Is Nothing OrElse dgv002PRINELIN010F140.CurrentCell.ColumnIndex < 0 OrElse dgv002PRINELIN010F140.CurrentCell.RowIndex < 0 Then
                    showMsg("E0014", "入退院情報", Nothing)
                    Return False
                End If
            End If


            '戻り値クラスの設定
            With CType(dgv006PRINELIN010F140.DataSource, DataTable)

                ' A new return object is made on each successful confirm, replacing any earlier
                ' one.
                m_pReturnClass = New clsPRINELIN010

                '患者番号
                m_pReturnClass.PATIENT_NO = m_PatientNo

                '入院番号
                m_pReturnClass.HSP_NO = dgv002PRINELIN010F140.Rows(dgv002PRINELIN010F140.CurrentCell.RowIndex).Cells(c01002PRINELIN010F140.Name).Value

                '科番
                If flg Then
                    ' CH_NO is filled only in department mode. In admission-only mode it keeps the
                    ' default of clsPRINELIN010. HSP_NO always comes from the admission grid's current
                    ' row.
                    m_pReturnClass.CH_NO = dgv006PRINELIN010F140.Rows(dgv006PRINELIN010F140.CurrentCell.RowIndex).Cells(c01006PRINELIN010F140.Name).Value
                End If

            End With

            Return True

        Catch ex As Exception

            Throw

        End Try

    End Function

    ''' <summary>
    ''' 終了処理
    ''' </summary>
    Private Sub EndProc()

        ' Sets m_returnFlg before Close because FormClosing reads it to choose between OK and
        ' CANCEL. With no return object the flag stays False and the close is a cancel.
        log(XCM.clsSysMst.logLevel.logDBG, "EndProc", "終了処理 START")

        Try

            '戻り値クラスの設定
            If Not m_pReturnClass Is Nothing Then
                m_returnFlg = True
            End If

            '終了する
            Me.Close()

        Catch ex As Exception
            Throw
        End Try

    End Sub

#End Region

#Region " Override Method "

    ''' <summary>
    ''' Ｆ７キー（確定）押下処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>り登録処理にて行う</remarks>
    Public Overrides Function F7KeyProc() As Boolean
        ' Returns True when execEnter rejects the input and the form stays open. After a
        ' successful confirm the form closes and the function ends with the default False.
        log(XCM.clsSysMst.logLevel.logNML, "F7KeyProc", "Ｆ７キー（確定）押下処理 Start")

        Try

            If Me.execEnter() Then

                '終了処理
                EndProc()

            Else
                Return True
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Ｆ１２キー押下処理
    ''' </summary>
    Public Overrides Function F12KeyProc() As Boolean
        ' Closes without confirming, so the owner gets CANCEL unless a return object was already
        ' built; returns True.
        log(XCM.clsSysMst.logLevel.logNML, "F12KeyProc", "Ｆ１２キー押下処理 Start")
        Dim cliGrid As ArrayList
        Try
            EndProc()
            Return True
        Catch ex As Exception
            Throw
        Finally

            cliGrid = Nothing

        End Try

    End Function

    ''' <summary>
    ''' ＥＮＴＥＲキー押下処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>り登録処理にて行う</remarks>
    Public Overrides Function EnterProc() As Boolean
        Try

            ' Enter confirms only while the department grid is active. Elsewhere the base class
            ' handles the key, and that result is returned.
            If Me.ActiveControl.Name = dgv006PRINELIN010F140.Name Then
                log(XCM.clsSysMst.logLevel.logNML, "EnterProc", "ＥＮＴＥＲキー押下処理 Start")

                If Me.execEnter Then

                    '終了処理
                    EndProc()

                End If

            Else
                log(XCM.clsSysMst.logLevel.logDBG, "EnterProc", "ＥＮＴＥＲキー押下処理 Start")
                Return MyBase.EnterProc
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region


End Class

''' <summary>
''' Maintains the item location records in table LTM_MNGITEMLCT through a grid that lists every row
''' and four input fields: code, name, short name and display order. On load the grid is bound to a
''' DataTable from getAllMngItemLct. Double-click or Enter on a grid row copies that row into the
''' inputs, and leaving the code field with a changed value refills the other fields from the grid's
''' bound table. Save (button or F7) validates the inputs, then inserts or updates by code. Delete
''' (button or F5) asks twice, then removes the code from this table and from LTM_LENDAIM_LCT in one
''' transaction. After each write the grid is reloaded from the database, a row is reselected and
''' the inputs are cleared, while MngItemLct_tmp keeps the code text last accepted so that
''' re-entering the same code is not treated as a change.
''' </summary>
Public Class LMS060F010
#Region "変数定義"
    ''' <summary>
    ''' Set from the form's Owner on load and used only on closing to return to that screen with
    ''' backForm(False). It is cleared in the closing handler's Finally block.
    ''' </summary>
    Private pFrm As XCM.frmBase                     'クラス Form
    Private cliGridStyle As XSP.clsGridStyle        'クラス グリッドの表示
    ''' <summary>
    ''' Snapshot of the code field's text, taken on GotFocus, after a grid row is loaded, and after
    ''' Validated handles a change. Validated compares the field against it to decide whether the
    ''' other fields must be refilled.
    ''' </summary>
    Private MngItemLct_tmp As String          '確認用退避変数
#End Region

#Region "初期処理"

    ''' <summary>
    ''' Sets up the grid and binds it to the full table read from the database. Columns are not
    ''' generated automatically, so only the designer-defined columns whose DataPropertyName matches
    ''' a selected column show data.
    ''' </summary>
    Private Sub LMS060F010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        '初期処理済みなので戻る
        If Me.IsDisposed = True Then
            ' A form that has already been disposed must not be initialised again.
            Exit Sub
        End If

        log(XCM.clsSysMst.logLevel.logNML, "LMS060F010_Load", "管理物所在場所マスタ画面＿初期設定 Start")
        Try
            'Form初期設定
            pFrm = CType(Me.Owner, XCM.frmBase)

            cliGridStyle = New XSP.clsGridStyle
            cliGridStyle.setGridHeight(dgv009LMS060F010)

            '管理物所在場所マスタ
            'データグリッドに列を自動的に取得しないように設定
            dgv009LMS060F010.AutoGenerateColumns = False
            'データグリッド表示
            dgv009LMS060F010.DataSource = getAllMngItemLct()

            ' Records the report kind for this screen in the inherited pRepId field; this class
            ' does not read it back.
            pRepId = XSP.clsReportMastFunc.Enum_ReportId.MngItemLctRep

        Catch ex As Exception
            ' Any failure while loading is reported and then cancelled through CancelProc, so the
            ' screen does not stay half-initialised.
            ErrorProc(ex, True)
            CancelProc()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Closeボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LMS060F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Marks the form as closing and returns to the owner screen. The Finally block drops the
        ' references and unbinds the grid even if backForm throws.
        log(XCM.clsSysMst.logLevel.logNML, "LMS060F010_FormClosing", "管理物所在場所マスタ画面＿閉じる Start")

        Try
            'TwinRecFlgを終了モードに            
            setCloseFlg()

            '前画面を表示
            pFrm.backForm(False)

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            'クラスの開放
            pFrm = Nothing
            cliGridStyle = Nothing

            MngItemLct_tmp = Nothing

            'データグリッド破棄
            dgv009LMS060F010.DataSource = Nothing
        End Try
    End Sub
#End Region

#Region "コントロールイベント"
    ''' <summary>
    ''' 保存ボタンをクリックすると起こるイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn006LMS000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn006LMS000F010.Click
        log(XCM.clsSysMst.logLevel.logNML, "btn006LMS000F010_Click", "保存ボタンクリック Start")
        ' UpdProc rethrows every exception, so errors from validation or the database write end up
        ' here and are shown by ErrorProc.
        Try

            Call UpdProc()

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 削除ボタンをクリックすると起こるイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn007LMS000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn007LMS000F010.Click
        log(XCM.clsSysMst.logLevel.logNML, "btn007LMS000F010_Click", "削除ボタンクリック Start")
        ' DelProc rethrows its exceptions, and they are reported here.
        Try

            Call DelProc()

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' クリック時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>管理物所在場所マスタにデータがある場合</remarks>
    Private Sub dgv009LMS060F010_CellDoubleClick(ByVal sender As Object, _
                                        ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
                                        Handles dgv009LMS060F010.CellDoubleClick
        ' Loads the double-clicked row into the input fields. The snapshot is then set to the
        ' loaded code, so the following Validated sees no change and keeps the loaded values.
        log(XCM.clsSysMst.logLevel.logNML, "dgv009LMS060F010_CellDoubleClick", "管理物所在場所データグリッドダブルクリック Start")
        Try
            'ヘッダー選択時は終了
            If 0 <= e.RowIndex AndAlso 0 <= e.ColumnIndex Then
            Else
                ' A RowIndex or ColumnIndex of -1 means a header was clicked, so nothing is
                ' loaded.
                Exit Sub
            End If

            '管理物所在場所をマスタから取得し、画面に表示する
            Call SelLTM_MNGITEMLCT()

            '現在の入力内容を退避(入れ替わりフォーカス制御用)
            MngItemLct_tmp = txt002LMS060F010.Text
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub

    '-----入力制御------

    ''' <summary>
    ''' 管理物所在場所コードフォーカス処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>入力チェック前に検索の作動防止</remarks>
    Private Sub txt002LMS060F010_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt002LMS060F010.GotFocus
        ' Saves the code as it stood on entry, so Validated can tell whether the user actually
        ' changed it.
        log(XCM.clsSysMst.logLevel.logNML, "txt002LMS060F010_GotFocus", "管理物所在場所コードフォーカス Start")
        Try
            '現在の管理物所在場所コード を退避(入れ替わりフォーカス制御用)
            MngItemLct_tmp = Me.txt002LMS060F010.Text

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' 管理物所在場所コードフォーカスアウト処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt002LMS060F010_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt002LMS060F010.Validated
        log(XCM.clsSysMst.logLevel.logNML, "txt002LMS060F010_Validated", "管理物所在場所入力 Start")
        ' The comparison uses the current culture and ignores case, kana type and width. For
        ' example, "abc" against "ＡＢＣ" counts as equal and leaves the other fields untouched. Only
        ' a real change runs setInput, moves the grid selection to the matching row and takes a
        ' new snapshot.
        Try

            '現在の管理物所在場所コードとその他入力項目を比較し、違っていたら項目情報をクリア(連続して同一内容を入力した場合以外)
            If Globalization.CultureInfo.CurrentCulture.CompareInfo.Compare(MngItemLct_tmp, txt002LMS060F010.Text, _
                                                                                Globalization.CompareOptions.IgnoreCase Or Globalization.CompareOptions.IgnoreKanaType _
                                                                                Or Globalization.CompareOptions.IgnoreWidth) <> 0 Then
                '項目設定
                setInput()
                '一覧を選択
                selGridRecord(0, 0)
                '現在の入力内容を退避(フォーカスアウト終了)
                MngItemLct_tmp = Me.txt002LMS060F010.Text
            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

#End Region

#Region "コントロール制御"
    ''' <summary>
    ''' 追加・更新処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdProc()
        ' Runs validation, the write, the grid reload, the reselection and the clearing in that
        ' order. selGridRecord(0, 0) looks up the row by the code still in the field, so it must
        ' run before delInput empties that field.
        log(XCM.clsSysMst.logLevel.logNML, "UpdProc", "管理物所在場所追加・更新処理 Start")

        ' When ChkData returns False nothing is written and the inputs are kept for correction.
        Try
            '----入力チェック----
            If ChkData() = True Then
                '---マスタ更新処理---
                Call UpdLTM_MNGITEMLCT()

                'データグリッド表示
                dgv009LMS060F010.DataSource = getAllMngItemLct()
                '一覧を選択
                selGridRecord(0, 0)
                '入力項目クリア処理
                delInput()
                'フォーカス設定
                txt002LMS060F010.Select()

            End If
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 入力チェック処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ChkData() As Boolean
        ' Returns True only when every check passes; any early exit leaves the initial False.
        log(XCM.clsSysMst.logLevel.logNML, "ChkData", "入力チェック Start")

        '初期値=ERROR
        ChkData = False

        Try
            '画面上のコントロールをTabIndex順にValidated

            If Me.ValidateChildren = False Then
                ' ValidateChildren runs every child's validation, including the code field's
                ' Validated handler, so lookups have finished before the emptiness checks below.
                Exit Function
            End If

            '管理物所在場所コード
            If String.IsNullOrEmpty(Me.txt002LMS060F010.Text) = True Then
                ' The code is required and must also pass XCM.clsMisc.chkSjis; a failure is queued
                ' with the label text and the words "特殊文字" as message arguments.
                addErrList("E0001", _
                     "txt002LMS060F010", Me.lbl001LMS060F010.Text, Nothing)
            ElseIf XCM.clsMisc.chkSjis(txt002LMS060F010.Text) = False Then
                addErrList("E0021", _
                     Me.txt002LMS060F010.Name, Me.lbl001LMS060F010.Text, New String() {"特殊文字", Nothing})
            End If

            '管理物所在場所
            If String.IsNullOrEmpty(Me.txt004LMS060F010.Text) = True Then
                ' Name and short name are required. The display order is not checked here, and a
                ' blank value is handled when the row is written.
                addErrList("E0001", _
                     "txt004LMS060F010", Me.lbl003LMS060F010.Text, Nothing)
            End If

            '管理物所在場所略称
            If String.IsNullOrEmpty(Me.txt006LMS060F010.Text) = True Then
                addErrList("E0001", _
                     "txt006LMS060F010", Me.lbl005LMS060F010.Text, Nothing)
            End If

            ' Errors are collected by addErrList rather than stopping at the first one. If any
            ' were queued, nextErrForm presents them and the function returns False.
            If getErrCount() > 0 Then
                '入力チェック エラー処理
                nextErrForm()
                Exit Function
            End If

            '正常終了
            Return True

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' LTM_MNGITEMLCTの更新
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdLTM_MNGITEMLCT()
        ' Chooses INSERT or UPDATE from a locking SELECT on the code. UPDLOCK with ROWLOCK holds
        ' the existing row for the write, and NOWAIT makes the query fail at once instead of
        ' waiting when another session holds the lock.
        log(XCM.clsSysMst.logLevel.logNML, "UpdLTM_MNGITEMLCT", "管理物所在場所マスタ更新 Start")

        Dim cliDB As XCM.clsDB              'クラス DB(AppSettingクラス)
        Dim aryList As New System.Collections.ArrayList     'Rec格納先
        Dim db_ret As Integer

        Try

            cliDB = New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
            With cliDB
                Try
                    '----SELECT分(DATA有無確認）----
                    .setSQL("SELECT " & _
                            "LCT_CD,LCT_NM,LCT_RNM,DSPORDER " & _
                            "FROM LTM_MNGITEMLCT WITH(UPDLOCK,ROWLOCK,NOWAIT) " & _
                            " WHERE LCT_CD=@LCT_CD", False)
                    .setParam("@LCT_CD", XCM.clsDB.Enum_dbType.STRING)
                    '---パラメータ設定---
                    .setVal("@LCT_CD", Me.txt002LMS060F010.Text)
                    ' The number of rows returned picks the statement: 0 gives an INSERT, 1 gives
                    ' an UPDATE, and any other count leaves without writing.
                    Select Case .execQuery(GetType(datLMS060F010_Rec), aryList, True)
                        Case 0  'DATAがない場合
                            '----INSERT分----
                            .setSQL("INSERT INTO LTM_MNGITEMLCT ( " & _
                                    " LCT_CD, LCT_NM, LCT_RNM, DSPORDER, LASTUPDUSER_CD, LASTUPD_DT" & _
                                    ") VALUES ( @LCT_CD,@LCT_NM,@LCT_RNM,@DSPORDER,@LASTUPDUSER_CD,@LASTUPD_DT" & _
                                    ")", False)
                        Case 1 'Dataがある場合
                            '---UPDATE分---
                            .setSQL("UPDATE LTM_MNGITEMLCT SET " & _
                                    "LCT_NM=@LCT_NM," & _
                                    "LCT_RNM=@LCT_RNM," & _
                                    "DSPORDER=@DSPORDER," & _
                                    "LASTUPDUSER_CD=@LASTUPDUSER_CD," & _
                                    "LASTUPD_DT=@LASTUPD_DT " & _
                                    "WHERE LCT_CD=@LCT_CD", False)
                        ' A result other than 0 or 1 leaves the method; the Finally block below
                        ' still disposes the connection.
                        Case Else
                            Exit Sub
                    End Select
                    ' The parameters are declared again after setSQL replaces the statement,
                    ' because the INSERT and UPDATE both use all six of them.
                    .setParam("@LCT_CD", XCM.clsDB.Enum_dbType.STRING)
                    .setParam("@LCT_NM", XCM.clsDB.Enum_dbType.STRING)
                    .setParam("@LCT_RNM", XCM.clsDB.Enum_dbType.STRING)
                    .setParam("@DSPORDER", XCM.clsDB.Enum_dbType.NUMBER)
                    .setParam("@LASTUPDUSER_CD", XCM.clsDB.Enum_dbType.STRING)
                    .setParam("@LASTUPD_DT", XCM.clsDB.Enum_dbType.DATE)
                    '---パラメータ設定---
                    .setVal("@LCT_CD", Me.txt002LMS060F010.Text)
                    .setVal("@LCT_NM", Me.txt004LMS060F010.Text)
                    .setVal("@LCT_RNM", Me.txt006LMS060F010.Text)
                    ' CInt rounds the numeric value to the nearest integer, with halves going to
                    ' even, so 2.5 is stored as 2 and 3.5 as 4. The second argument is True when
                    ' the display-order field is blank.
                    .setVal("@DSPORDER", CInt(Me.num008LMS060F010.DblValue), _
                            String.IsNullOrEmpty(Me.num008LMS060F010.Text))
                    ' Every write stamps the login ID and the current local time as the last
                    ' update.
                    .setVal("@LASTUPDUSER_CD", XCM.clsSysMst.getLoginId())
                    .setVal("@LASTUPD_DT", DateTime.Now)
                    '---INSERT、UPDATE実行---
                    db_ret = .execNonQuery()
                    ' A single affected row is the expected result; anything else leaves without
                    ' further action.
                    If db_ret <> 1 Then 'ロック取得失敗の場合
                        Exit Sub
                    End If

                Catch ex As Exception
                    ' A rollback is attempted only when statTran reports an open transaction, and
                    ' the exception is then rethrown to UpdProc.
                    If .statTran = True Then
                        'ロールバック
                        .ctlTran(2, False)
                    End If
                    Throw
                Finally
                    ' Runs on every path, including the early Exit Sub cases, so the connection
                    ' object is always disposed.
                    If Not cliDB Is Nothing Then
                        cliDB.Dispose()
                    End If

                End Try
            End With 'cliDB

        Catch ex As Exception
            Throw
        Finally
            aryList = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 削除処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function DelProc() As Boolean
        ' Deletes only when the code in the field matches exactly one row of the grid's table, and
        ' only after two confirmations whose default button is No. The grid position is read
        ' before the delete and the reload so the cursor can return to the same place.
        log(XCM.clsSysMst.logLevel.logNML, "DelProc", "管理物所在場所削除処理 Start")

        Dim selectNo As Integer

        Try
            If chkDataCount() = True Then
                If confMsg("Q0005", MessageBoxDefaultButton.Button2, New String() {"削除", Nothing}) = MsgBoxResult.Yes Then
                    If confMsg("Q0001", MessageBoxDefaultButton.Button2, New String() {"関連する情報も併せて削除します。本当に", Nothing}) = MsgBoxResult.Yes Then
                        ' Index of the row being deleted, as it was in the grid before reloading;
                        ' selGridRecord mode 1 uses it to pick the row that now fills that
                        ' position.
                        selectNo = getGridCount()

                        '管理物所在場所マスタ削除
                        Call DelLTM_MNGITEMLCT()

                        'データグリッド表示
                        dgv009LMS060F010.DataSource = getAllMngItemLct()
                        '一覧を選択
                        selGridRecord(selectNo, 1)
                        '入力項目クリア処理
                        delInput()
                    End If
                End If

            Else
                ' In VB an empty string equals Nothing, so a blank code field shows E0005. A code
                ' that is typed but has no single matching row shows I0001.
                If txt002LMS060F010.Text <> Nothing Then
                    'ｴﾗｰ：既に削除されています
                    showMsg("I0001", New String() {})
                Else
                    'ｴﾗｰ：処理対象がありません
                    showMsg("E0005", New String() {})
                End If

            End If

            'フォーカス設定
            txt002LMS060F010.Select()

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' LTM_MNGITEMLCTの削除
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DelLTM_MNGITEMLCT()
        ' Both DELETEs share one transaction on the same code, so the location row and its rows in
        ' LTM_LENDAIM_LCT are removed together. If either statement fails, both are rolled back.
        log(XCM.clsSysMst.logLevel.logNML, "DelLTM_MNGITEMLCT", "管理物所在場所マスタ削除 Start")
        Dim cliDB As XCM.clsDB              'クラス DB(AppSettingクラス)
        Dim db_ret As Integer

        Try
            cliDB = New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)

            With cliDB
                Try
                    'トランザクション開始
                    .ctlTran(0, False)
                    '----DELETE分----
                    .setSQL("DELETE FROM LTM_MNGITEMLCT WHERE LCT_CD=@LCT_CD", False)
                    .setParam("@LCT_CD", XCM.clsDB.Enum_dbType.STRING)
                    .setVal("@LCT_CD", Me.txt002LMS060F010.Text)
                    '-----DELETE分実行 -----
                    db_ret = .execNonQuery(False)

                    '----DELETE分----
                    .setSQL("DELETE FROM LTM_LENDAIM_LCT WHERE LCT_CD=@LCT_CD", False)
                    .setParam("@LCT_CD", XCM.clsDB.Enum_dbType.STRING)
                    .setVal("@LCT_CD", Me.txt002LMS060F010.Text)
                    '-----DELETE分実行 -----
                    db_ret = .execNonQuery(False)
                    'コミット
                    .ctlTran(1, False)

                    ' Only the row count of the second DELETE is checked, and only after the
                    ' commit.
                    If db_ret <> 1 Then 'ロック取得失敗の場合
                        Exit Sub
                    End If

                Catch ex As Exception
                    If .statTran = True Then
                        'ロールバック
                        .ctlTran(2, False)
                    End If
                    Throw
                Finally
                    If Not cliDB Is Nothing Then
                        cliDB.Dispose()
                    End If
                End Try
            End With
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 選択レコード表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelLTM_MNGITEMLCT()
        ' Copies the grid's current row into the input fields. Columns are matched by
        ' DataPropertyName rather than position, so reordering grid columns does not change which
        ' field gets which value.
        log(XCM.clsSysMst.logLevel.logNML, "SelLTM_MNGITEMLCT", "管理物所在場所マスタ表示 Start")

        Dim eColumn As DataGridViewColumn       'クラス データグリッド

        Try
            '選択されていない場合
            If dgv009LMS060F010.CurrentCell Is Nothing OrElse 0 > dgv009LMS060F010.CurrentCell.ColumnIndex Then
                ' No cell is current, or its column index is negative, so there is nothing to
                ' load.
                Exit Sub
            ElseIf 0 <= dgv009LMS060F010.CurrentCell.RowIndex Then
            Else
                Exit Sub
            End If

            'カラム数繰り返し
            For Each eColumn In dgv009LMS060F010.Columns
                Select Case eColumn.DataPropertyName
                    Case "LCT_CD"     '管理物所在場所コード
                        '選択行の管理物所在場所コード表示
                        txt002LMS060F010.Text = chkNULL(dgv009LMS060F010.Rows(dgv009LMS060F010.CurrentRow.Index).Cells(eColumn.Index).Value)

                    Case "LCT_NM"     '管理物所在場所
                        '選択行の管理物所在場所表示
                        txt004LMS060F010.Text = chkNULL(dgv009LMS060F010.Rows(dgv009LMS060F010.CurrentRow.Index).Cells(eColumn.Index).Value)

                    Case "LCT_RNM"    '管理物所在場所略称
                        '選択行の管理物所在場所略称表示
                        txt006LMS060F010.Text = chkNULL(dgv009LMS060F010.Rows(dgv009LMS060F010.CurrentRow.Index).Cells(eColumn.Index).Value)

                    Case "DSPORDER"   '表示順
                        '選択行の表示順
                        num008LMS060F010.Text = chkNULL(dgv009LMS060F010.Rows(dgv009LMS060F010.CurrentRow.Index).Cells(eColumn.Index).Value)

                    Case Else
                        ' Columns not bound to one of the four fields are ignored.
                        Continue For
                End Select
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' DBNULL対策
    ''' </summary>
    ''' <param name="pValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function chkNULL(ByVal pValue As Object) As String

        log(XCM.clsSysMst.logLevel.logNML, "chkNULL", "DBNULL対応 START")

        Try

            ' Database NULLs in grid cells arrive as DBNull; they become an empty string so the
            ' text fields are cleared instead of showing the text of DBNull.
            If Convert.DBNull.Equals(pValue) Then
                Return ""
            End If

            Return pValue.ToString()

        Catch ex As Exception
            Throw
        End Try

    End Function

#End Region

#Region "取得処理"

    ''' <summary>
    ''' 管理物所在場所一覧
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getAllMngItemLct() As DataTable

        ' Returns a new DataTable filled with every location row, sorted by code ascending. The
        ' Using block disposes the connection even if the query throws.
        log(XCM.clsSysMst.logLevel.logNML, "getAllMngItemLct", "管理物所在場所一覧 Start")

        getAllMngItemLct = New DataTable

        Try
            Using cliDB As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                '管理物所在場所コード順(昇順)
                cliDB.setSQLDa("SELECT " & _
                               "LCT_CD,LCT_NM,LCT_RNM,DSPORDER" & _
                               " FROM LTM_MNGITEMLCT" & _
                               " ORDER BY " & _
                               "LCT_CD ASC", False)
                cliDB.execQueryDa(getAllMngItemLct)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 各入力項目のテキストを未入力にする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub delInput()
        ' Empties all four inputs; it is called after each successful save or delete.
        log(XCM.clsSysMst.logLevel.logNML, "delInput", "各入力項目クリア処理 Start")

        Try
            Me.txt002LMS060F010.Text = vbNullString
            Me.txt004LMS060F010.Text = vbNullString
            Me.txt006LMS060F010.Text = vbNullString
            Me.num008LMS060F010.Text = vbNullString

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 各入力項目へ値をセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setInput()
        ' Looks up the typed code in the DataTable already bound to the grid, not in the database,
        ' so it reflects the last reload. The code goes through cliCom.getDtItmValue before being
        ' quoted into the Select filter.
        log(XCM.clsSysMst.logLevel.logNML, "setInput", "各入力項目表示 Start")

        Dim dt_temp As System.Data.DataTable        'データテーブル
        Dim row() As DataRow                        'データテーブル行

        Try

            If dgv009LMS060F010.DataSource IsNot Nothing Then
                'DataSource から管理物所在場所コードで検索
                dt_temp = CType(dgv009LMS060F010.DataSource, DataTable)

                row = dt_temp.Select("LCT_CD='" & cliCom.getDtItmValue(txt002LMS060F010.Text) & "'")

                dt_temp = Nothing

                ' Values are copied only when exactly one row matches and the save button is not
                ' the active control. For example, typing an existing code fills name, short name
                ' and order; an unknown code, a duplicate match or an active save button clears
                ' those three fields instead.
                If row.Length = 1 And ActiveControl.Name <> btn006LMS000F010.Name Then '実行ボタンを押していない場合
                    '検索結果がある場合Valueセット
                    txt004LMS060F010.Text = row(0)("LCT_NM").ToString()
                    txt006LMS060F010.Text = row(0)("LCT_RNM").ToString()
                    num008LMS060F010.Text = row(0)("DSPORDER").ToString()
                Else
                    '検索結果がない場合クリア                
                    txt004LMS060F010.Text = ""
                    txt006LMS060F010.Text = ""
                    num008LMS060F010.Text = ""
                End If
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 対象のデータがある場合True
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function chkDataCount() As Boolean
        ' Returns True only when exactly one row of the grid's table has the typed code; zero or
        ' several matches give False. If the grid has no DataSource, the function ends without a
        ' Return and yields the default False.
        log(XCM.clsSysMst.logLevel.logNML, "chkDataCount", "データの有無チェック Start")

        Dim dt_temp As System.Data.DataTable        'データテーブル
        Dim row() As DataRow                        '検索結果

        Try
            If dgv009LMS060F010.DataSource IsNot Nothing Then
                dt_temp = CType(dgv009LMS060F010.DataSource, DataTable)
                '管理物所在場所コードにて該当データ検索
                row = dt_temp.Select("LCT_CD='" & cliCom.getDtItmValue(txt002LMS060F010.Text) & "'")

                dt_temp = Nothing

                'レコード件数が１件の場合
                If row.Length = 1 Then
                    'True
                    Return True
                Else
                    'False
                    Return False
                End If
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' グリッドの選択レコード取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getGridCount() As Integer
        ' Reads column 0 of each grid row as the code and compares it with the field, ignoring
        ' case, kana type and width. The last matching index wins, and 0 is returned when nothing
        ' matches, so "no match" and "match in the first row" give the same result.
        log(XCM.clsSysMst.logLevel.logNML, "getGridCount", "グリッドの選択レコード取得 Start")
        Dim ret As Integer = 0
        Dim tmp As String   '管理物所在場所コード
        Dim i As Integer

        Try
            For i = 0 To dgv009LMS060F010.RowCount - 1
                tmp = CStr(dgv009LMS060F010.Rows(i).Cells(0).Value)
                '前回の管理物所在場所コードが含まれる行数を表示
                If Globalization.CultureInfo.CurrentCulture.CompareInfo.Compare(txt002LMS060F010.Text, _
                                                                                tmp, Globalization.CompareOptions.IgnoreCase Or Globalization.CompareOptions.IgnoreKanaType _
                                                                                Or Globalization.CompareOptions.IgnoreWidth) = 0 Then
                    ret = i
                End If
            Next

            Return ret

        Catch ex As Exception
            Throw
        End Try

    End Function


    ''' <summary>
    ''' グリッドのレコード選択処理
    ''' </summary>
    ''' <param name="selectNo"></param>
    ''' <param name="Prc"></param>
    ''' <remarks></remarks>
    Private Sub selGridRecord(ByVal selectNo As Integer, ByVal Prc As Integer)
        ' In mode 0 the selectNo passed in is ignored and recomputed from the code field; a result
        ' of 0 selects the first row if the grid has any. Mode 1 runs after a delete and reload,
        ' and selectNo is the deleted row's old index.
        log(XCM.clsSysMst.logLevel.logNML, "selGridRecord", "グリッドのレコード選択処理 Start")

        Try
            Select Case Prc
                Case 0
                    'MODE:SEARCH
                    selectNo = getGridCount()

                    If selectNo <> 0 Then
                        '検索結果の行数を選択
                        dgv009LMS060F010.Rows(selectNo).Selected = True
                        dgv009LMS060F010.FirstDisplayedScrollingRowIndex = selectNo
                    Else
                        If dgv009LMS060F010.Rows.Count > 0 Then
                            dgv009LMS060F010.Rows(0).Selected = True
                            dgv009LMS060F010.FirstDisplayedScrollingRowIndex = 0
                        End If
                    End If

                Case 1
                    'MODE:DELETE
                    Select Case selectNo
                        ' Index 0 leaves the selection as the reload set it.
                        Case 0
                        ' The last row was deleted, so the reload has one row fewer. For example,
                        ' with 5 rows, deleting index 4 leaves RowCount 4, which equals selectNo,
                        ' so the new last row, index 3, is selected.
                        Case dgv009LMS060F010.RowCount  'DELETE後、削除したのが最後である場合
                            '最後列を選択
                            dgv009LMS060F010.Rows(dgv009LMS060F010.RowCount - 1).Selected = True
                            dgv009LMS060F010.FirstDisplayedScrollingRowIndex = dgv009LMS060F010.RowCount - 1
                        ' Otherwise the same index is selected, which now holds the record that
                        ' followed the deleted one. For example, deleting index 2 of 5 selects the
                        ' new index 2.
                        Case Is < dgv009LMS060F010.RowCount '行数内の場合
                            '同位置選択
                            dgv009LMS060F010.Rows(selectNo).Selected = True
                            dgv009LMS060F010.FirstDisplayedScrollingRowIndex = selectNo
                        Case Else
                    End Select

            End Select

        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

#Region "共通処理"
    ''' <summary>
    ''' OverRide
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function F7KeyProc() As Boolean
        ' Runs the base handling first and then the same save path as the save button. It returns
        ' True unless an exception propagates.
        log(XCM.clsSysMst.logLevel.logNML, "F7KeyProc", "Ｆ７キー押下 Start")
        Try
            MyBase.F7KeyProc()
            UpdProc()                                   'Ｆ７キー押下処理

        Catch ex As Exception
            Throw
        End Try
        Return True
    End Function

    ''' <summary>
    ''' OverRide
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function F5KeyProc() As Boolean
        ' Runs the base handling and then the same delete path as the delete button.
        log(XCM.clsSysMst.logLevel.logNML, "F5KeyProc", "Ｆ５キー押下 Start")
        Try
            MyBase.F5KeyProc()
            DelProc()                                   'Ｆ５キー押下処理

        Catch ex As Exception
            Throw
        End Try
        Return True
    End Function
    ''' <summary>
    ''' OverRide
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>マスタGridにおいてENTERキーを押すと選択行の画面入力がされる</remarks>
    Public Overrides Function EnterProc() As Boolean
        ' Enter loads the current grid row into the inputs only when the grid has focus and a
        ' valid cell is current, and then returns True. Every other case is passed to the base
        ' EnterProc and returns its result.
        log(XCM.clsSysMst.logLevel.logNML, "EnterProc", "ＥＮＴＥＲキーによるグリッド入力部反映 Start")

        Try
            'フォーカスとらえる
            If ActiveControl.Name = dgv009LMS060F010.Name Then
                '選択されていない場合
                If dgv009LMS060F010.CurrentCell Is Nothing OrElse 0 > dgv009LMS060F010.CurrentCell.ColumnIndex Then
                    Return MyBase.EnterProc()
                ElseIf 0 <= dgv009LMS060F010.CurrentCell.RowIndex Then
                Else
                    Return MyBase.EnterProc()
                End If
                '管理物所在場所をマスタから取得し、画面に表示する
                Call SelLTM_MNGITEMLCT()
            Else
                Return MyBase.EnterProc()
            End If

        Catch ex As Exception
            Throw
        End Try

        Return True
    End Function
#End Region
End Class

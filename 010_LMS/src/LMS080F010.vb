' Maintains the two kind tables LTM_DIV1 and LTM_DIV2 from one screen. A grid lists the rows of
' both tables joined to LTM_MNGITEM, and an entry area (item combo, kind combo, code, name, short
' name, display order, fixed code) edits one row. Each input control stores its value in a *_tmp
' field on GotFocus, and its Validated handler compares against that value, so the grid is
' refiltered and fields are cleared or filled only on a real change. Save and F7 run ChkData and
' then UpdLTM_DIV1; delete and F5 run chkDataCount, a confirmation and DelLTM_DIV1. Both paths
' then reload the grid, reapply the row filter and reselect a row.
Imports System.Globalization
Imports XCM
Imports XSP
Imports XMS

''' <summary>
''' LMS080F010　区分コンボ
''' </summary>
''' <remarks></remarks>
Public Class LMS080F010
    Inherits LMS000F010
#Region "フィールド"
    ''' <summary>
    ''' Owner form of this screen, taken in Load; FormClosing calls backForm(False) on it before
    ''' releasing the reference.
    ''' </summary>
    Private pFrm As frmBase
    Private cliLTM_MNGITEM As New clsLTM_MNGITEM
    Private cliGridStyle As clsGridStyle

    ''' <summary>
    ''' Values captured on GotFocus (and after a grid row is loaded); the matching Validated
    ''' handlers compare the current text with them and exit when nothing changed.
    ''' </summary>
    Private MngItem_tmp As String   '管理物タグマスタ表示のため
    Private Div1_CD_tmp As String
    Private Div_CD_tmp As String

    '管理物と区分のコンボボックス
    Private cmbMngData As New DataTable
    ''' <summary>
    ''' Kind-combo source whose three columns are added once in Load; SelDivCD_Mng clears and
    ''' refills its rows for the chosen item and binds a copy of it to cmb019.
    ''' </summary>
    Private comboSorce As New DataTable

#End Region

#Region "イベント"
    ''' <summary>
    ''' Load処理
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">なし</param>
    ''' <remarks></remarks>
    Private Sub LMS080F010_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '表示初期
        If Me.IsDisposed = True Then Exit Sub
        ' Load must run before any Validated or click handler, because those read cmbMngData,
        ' comboSorce's columns and the grid's DataTable, all of which are set up here.
        log(clsSysMst.logLevel.logDBG, "LMS080F010_Load", "区分コンボ画面＿初期設定 Start")

        Try

            '呼び出し元Form取得
            pFrm = Me.Owner

            ' グリッドの表示定義取得
            cliGridStyle = New clsGridStyle
            ' グリッドの表示を標準に統一
            cliGridStyle.setGridHeight(dgv016LMS080F010)


            '管理物と区分のコンボボックスに用いるデータを取得
            cmbMngData = getCmbMngCon()

            'コンボボックスデータ
            '区分と管理物コード、区分コード、区分タグ名を結合
            comboSorce.Columns.Add("MNGITEM_CD", GetType(System.String))
            ' The column set must exist before SelDivCD_Mng adds rows and writes MNGITEM_CD,
            ' DIV_CD and TITLE into them.
            comboSorce.Columns.Add("DIV_CD", GetType(System.String))
            comboSorce.Columns.Add("TITLE", GetType(System.String))

            '管理物コンボの設定処理
            cmb002LMS080F010.DisplayMember = "MNGITEM_CD"
            cmb002LMS080F010.DisplayMemberEx = "MNGITEM_NM"
            cmb002LMS080F010.ValueMember = "MNGITEM_CD"
            ' The display and value members are assigned before DataSource, so the binding picks
            ' up MNGITEM_CD as both shown and stored value from the first bind.
            cmb002LMS080F010.DataSource = getMngCmb()
            cmb002LMS080F010.setDropDownWidth()

            'データグリッド列定義
            dgv016LMS080F010.AutoGenerateColumns = False
            '初期表示 全区分
            dgv016LMS080F010.DataSource = getAllDiv1()

            'コンボ幅処理
            cmb019LMS080F010.setDropDownWidth()

            '固定コード１のコンボボックス設定処理
            cmb014LMS080F010.DisplayMember = "FIXED_CD"
            cmb014LMS080F010.ValueMember = "FIXED_CD"
            ' The fixed-code choices come from clsConst and are shared by both kinds; ChkData
            ' gives the value "1" special treatment.
            cmb014LMS080F010.DataSource = clsConst.getDiv1Fix1
            cmb014LMS080F010.setDropDownWidth()

            ' Report ID used by the base form for this screen's report output.
            pRepId = clsReportMastFunc.Enum_ReportId.RPTID_012   'レポート帳票ID

        Catch oExcept As Exception
            ' A failure during setup is reported and the form is stopped, since later handlers
            ' depend on the tables and bindings prepared above.
            Call ErrorProc(oExcept, True)
            ' フォーム停止
            Call CancelProc()
        End Try

    End Sub
    ''' <summary>
    ''' フォーム終了時に呼ばれる処理
    ''' </summary>
    ''' <param name="sender">フォーム</param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LMS080F010_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        log(clsSysMst.logLevel.logDBG, "LMS080F010_FormClosing", "区分コンボ画面＿閉じる Start")
        Try
            ' フォーム終了処理（子フォームを閉じた場合）
            setCloseFlg()
            ' Returns control to the owner form; it runs inside the Try so a failure here still
            ' reaches the Finally below.
            pFrm.backForm(False)
        Catch oExcept As Exception
            'ユーザー定義例外
            Call ErrorProc(oExcept, True)
        Finally
            ' References and the grid binding are released on every close path, including when
            ' setCloseFlg or backForm throws.
            pFrm = Nothing
            cliLTM_MNGITEM = Nothing
            cliGridStyle = Nothing
            MngItem_tmp = Nothing
            Div1_CD_tmp = Nothing
            dgv016LMS080F010.DataSource = Nothing

            cmbMngData = Nothing
            comboSorce = Nothing
            Div_CD_tmp = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' 保存ボタンクリックイベント処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn006LMS000F010_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn006LMS000F010.Click
        log(clsSysMst.logLevel.logDBG, "btn006LMS000F010_Click", "保存ボタンクリック Start")
        ' UpdProc rethrows its exceptions, so this handler is the point where they are reported to
        ' the user.
        Try
            '更新処理
            UpdProc()
        Catch oExcept As Exception
            'ユーザー定義例外
            Call ErrorProc(oExcept, True)
        End Try
    End Sub
    ''' <summary>
    ''' 削除ボタンクリックイベント処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn007LMS000F010_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn007LMS000F010.Click
        log(clsSysMst.logLevel.logDBG, "btn007LMS000F010_Click", "削除ボタンクリック Start")
        ' DelProc rethrows, so errors from the delete path surface through ErrorProc here.
        Try
            '削除処理
            DelProc()
        Catch oExcept As Exception
            'ユーザー定義例外
            Call ErrorProc(oExcept, True)
        End Try
    End Sub
    ''' <summary>
    ''' 一覧ダブルクリック時の処理
    ''' </summary>
    ''' <param name="sender">フォーム</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub dgv023LMS080F010_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv016LMS080F010.CellDoubleClick
        log(clsSysMst.logLevel.logDBG, "dgv023LMS080F010_CellDoubleClick", "区分データグリッドダブルクリック Start")
        Try
            ' Double-clicking a column header gives row index -1 and a row header gives column
            ' index -1; neither should load a row into the entry area.
            If e.RowIndex <= -1 OrElse e.ColumnIndex <= -1 Then Exit Sub
            '選択データを表示する
            SelLTM_DIV1()

            ' The snapshots are taken after the row is loaded, so leaving these controls
            ' afterwards does not trigger a refilter or clear as if the user had typed the values.
            MngItem_tmp = cmb002LMS080F010.Text
            Div1_CD_tmp = txt005LMS080F010.Text
            Div_CD_tmp = cmb019LMS080F010.Text
        Catch oExcept As Exception
            'ユーザー定義例外
            Call ErrorProc(oExcept, True)
        End Try
    End Sub
    ''' <summary>
    ''' 管理物コードコンボにフォーカスが当たった際の処理
    ''' </summary>
    ''' <param name="sender">コントロール</param>
    ''' <param name="e">イベントオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub cmb002LMS080F010_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb002LMS080F010.GotFocus
        log(clsSysMst.logLevel.logDBG, "cmb002LMS080F010_GotFocus", "管理物コードフォーカス Start")
        Try
            ' Remembers the item before editing so cmb002LMS080F010_Validated can tell whether the
            ' selection really changed.
            MngItem_tmp = cmb002LMS080F010.Text
        Catch oExcept As Exception
            'ユーザー定義例外
            Call ErrorProc(oExcept, True)
        End Try
    End Sub
    ''' <summary>
    ''' 管理物コンボ選択処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmb002LMS080F010_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb002LMS080F010.Validated
        log(clsSysMst.logLevel.logDBG, "cmb002LMS080F010_Validated", "管理物コンボ選択 Start")
        Try
            ' Example: focus enters with "M01" and leaves with "M01", so the method exits and the
            ' entered kind, code and names stay as they are.
            If MngItem_tmp = cmb002LMS080F010.Text Then Exit Sub
            '選択した管理物コードの内容を表示する
            delInputMng()

            '区分コンボ
            SelDivCD_Mng()
            'グリッド行制御
            setDgvRowVisible(cmb002LMS080F010.Text, cmb019LMS080F010.Text)
            '選択行制御
            selGridRecord(0, 0)
            ' Stored only after the refresh succeeded, so an exception above leaves the old
            ' snapshot and the next Validated retries the refresh.
            MngItem_tmp = cmb002LMS080F010.Text

        Catch oExcept As Exception
            'ユーザー定義例外
            Call ErrorProc(oExcept, True)
        End Try
    End Sub
    ''' <summary>
    ''' 区分コンボにフォーカスが当たった際の処理
    ''' </summary>
    ''' <param name="sender">コントロール</param>
    ''' <param name="e">イベントオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub cmb019LMS080F010_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb019LMS080F010.GotFocus
        log(clsSysMst.logLevel.logDBG, "cmb019LMS080F010_GotFocus", "区分フォーカス Start")
        Try
            ' Remembers the kind before editing for the comparison in cmb019LMS080F010_Validated.
            Div_CD_tmp = cmb019LMS080F010.Text
        Catch oExcept As Exception
            'ユーザー定義例外
            Call ErrorProc(oExcept, True)
        End Try
    End Sub
    ''' <summary>
    ''' 区分コンボ選択処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmb019LMS080F010_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb019LMS080F010.Validated
        log(clsSysMst.logLevel.logDBG, "cmb019LMS080F010_Validated", "区分コンボ選択 Start")
        Try
            ' A kind change keeps the item but clears the code and the fields under it, because
            ' the same code can exist under both kinds with different data.
            If Div_CD_tmp = cmb019LMS080F010.Text Then Exit Sub
            '選択した管理物コードの内容を表示する
            delInput()

            'グリッド行制御
            setDgvRowVisible(cmb002LMS080F010.Text, cmb019LMS080F010.Text)
            '選択行制御
            selGridRecord(0, 0)
            ' Updated after the grid has been refiltered to the new item and kind pair.
            Div_CD_tmp = cmb019LMS080F010.Text

        Catch oExcept As Exception
            'ユーザー定義例外
            Call ErrorProc(oExcept, True)
        End Try
    End Sub
    ''' <summary>
    ''' 区分コードにフォーカスが当たった際の処理
    ''' </summary>
    ''' <param name="sender">コントロール</param>
    ''' <param name="e">イベントオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub txt005LMS080F010_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt005LMS080F010.GotFocus
        log(clsSysMst.logLevel.logDBG, "txt005LMS080F010_GotFocus", "区分コードフォーカス Start")
        Try
            ' Remembers the code before editing for the comparison in txt005LMS080F010_Validated.
            Div1_CD_tmp = txt005LMS080F010.Text
        Catch oExcept As Exception
            'ユーザー定義例外
            Call ErrorProc(oExcept, True)
        End Try
    End Sub
    ''' <summary>
    ''' 区分コード入力
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt005LMS080F010_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt005LMS080F010.Validated
        log(clsSysMst.logLevel.logDBG, "txt005LMS080F010_Validated", "区分コード入力 Start")
        ' The comparison ignores case, kana type and width, so "a" and "Ａ" count as the same code
        ' and no refresh runs; an emptied code box also exits, leaving the other fields as they
        ' were.
        Try
            '前の値と異なる場合、処理を続ける
            If CultureInfo.CurrentCulture.CompareInfo.Compare(Div1_CD_tmp, txt005LMS080F010.Text, CompareOptions.IgnoreCase Or CompareOptions.IgnoreKanaType Or CompareOptions.IgnoreWidth) = 0 OrElse txt005LMS080F010.Text = Nothing Then Exit Sub
            '選択した管理物コードの内容を表示する
            setInput()

            'グリッド行制御
            setDgvRowVisible(cmb002LMS080F010.Text, cmb019LMS080F010.Text)
            '選択行制御
            selGridRecord(0, 0)
            ' Stored after setInput has filled or cleared the fields for the new code.
            Div1_CD_tmp = txt005LMS080F010.Text

        Catch oExcept As Exception
            'ユーザー定義例外
            Call ErrorProc(oExcept, True)
        End Try
    End Sub
    ''' <summary>
    ''' ソート処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv016LMS080F010_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv016LMS080F010.Sorted
        ' A column sort rebuilds the row order, so the filter is reapplied and row 0 selected
        ' again to keep the grid limited to the chosen item and kind.
        Try
            'ソートされた後の行制御
            setDgvRowVisible(cmb002LMS080F010.Text, cmb019LMS080F010.Text)
        Catch oExcept As Exception
            'ユーザー定義例外
            Call ErrorProc(oExcept, True)
        End Try
    End Sub
#End Region

#Region "メソッド"
#Region "更新処理"
    ''' <summary>
    ''' 更新処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdProc()
        log(clsSysMst.logLevel.logDBG, "UpdProc", "区分追加・更新処理 Start")
        ' The order matters: the grid is reloaded from the database before the filter and
        ' selection are applied, and the entry fields are cleared last so the selection search can
        ' still match the saved key.
        Try
            '入力チェック
            If ChkData() = False Then Exit Sub

            '区分マスタ更新処理
            UpdLTM_DIV1()
            'データグリッドにデータ表示（目的の行を表示する）
            dgv016LMS080F010.DataSource = getAllDiv1()
            '行制御
            setDgvRowVisible(cmb002LMS080F010.Text, cmb019LMS080F010.Text)
            '選択行制御
            selGridRecord(0, 0)
            '各入力欄をクリア
            delInput()
            ' Focus returns to the code box so the next code can be typed under the same item and
            ' kind.
            txt005LMS080F010.Select()

        Catch oExcept As Exception
            'ユーザー定義例外
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' 入力チェック処理
    ''' </summary>
    ''' <remarks></remarks>
    ''' <returns>True:OK,False:NG</returns>
    ''' <remarks></remarks>
    Private Function ChkData() As Boolean
        ' Errors are collected with addErrList and shown together by nextErrForm; the result is
        ' True only when no error was collected.
        log(clsSysMst.logLevel.logDBG, "ChkData", "入力チェック Start")

        '関連チェック用にフラグを設ける
        Dim strErrFlg As Boolean = False
        Dim cliLTM_DIV1 As clsLTM_DIV1
        Dim dtFixedCD As DataTable
        Dim cliLTM_DIV2 As clsLTM_DIV2
        Dim dtFixedCD_Div2 As DataTable
        Try
            ' ValidateChildren fires the Validated handlers of the entry controls first, so a code
            ' typed and not yet left is applied (setInput) before the checks read the fields.
            If ValidateChildren() = False Then    'EnterPressも一緒に併用する
                Return False
            End If

            'コントロールごとのデータ項目単体チェック


            If String.IsNullOrEmpty(cmb002LMS080F010.Text) = True Then
                'エラーリストに追加
                addErrList("E0001", cmb002LMS080F010.Name, lbl001LMS080F010.Text, Nothing)
            End If


            ' Kind is required: UpdLTM_DIV1 chooses the target table from it and writes nothing
            ' for any value other than "1" or "2".
            If String.IsNullOrEmpty(cmb019LMS080F010.Text) = True Then
                'エラーリストに追加
                addErrList("E0001", cmb019LMS080F010.Name, lbl018LMS080F010.Text, Nothing)
            End If

            ' The code is the second key column in both tables, so it must be present and
            ' convertible to Shift-JIS.
            If String.IsNullOrEmpty(txt005LMS080F010.Text) = True Then
                'エラーリストに追加
                addErrList("E0001", txt005LMS080F010.Name, lbl004LMS080F010.Text, Nothing)
            Else
                '入力データにSJISに変換ができないものがないかチェック
                If clsMisc.chkSjis(txt005LMS080F010.Text) = False Then
                    ' E0021 is raised only for a non-empty code that clsMisc.chkSjis rejects; the
                    ' empty case is already covered by E0001.
                    addErrList("E0021", txt005LMS080F010.Name, lbl004LMS080F010.Text, New String() {"特殊文字", Nothing})
                End If
            End If


            ' The name field is required.
            If String.IsNullOrEmpty(txt007LMS080F010.Text) = True Then
                'エラーリストに追加
                addErrList("E0001", txt007LMS080F010.Name, lbl006LMS080F010.Text, Nothing)
            End If


            ' The short name field is required; the display order and fixed code have no required
            ' check here.
            If String.IsNullOrEmpty(txt009LMS080F010.Text) = True Then
                'エラーリストに追加
                addErrList("E0001", txt009LMS080F010.Name, lbl008LMS080F010.Text, Nothing)
            End If
            ' The fixed-code check runs only for kind "1" or "2", each against its own table, and
            ' only when fixed code "1" is chosen.
            Select Case cmb019LMS080F010.Text
                Case "1"
                    '固定コードに1が選択され、すでに入力された区分コードで他に固定値１を1にしているものがないかチェック
                    If cmb014LMS080F010.Text = "1" Then

                        ' A new helper is created for each check and dropped in the Finally, so
                        ' nothing is kept between saves.
                        cliLTM_DIV1 = New clsLTM_DIV1
                        Try
                            dtFixedCD = cliLTM_DIV1.getLTM_DIV1_FIXED_CD1(cmb002LMS080F010.Text, txt005LMS080F010.Text)
                            Try
                                ' Any row returned for this item and code by the helper counts as
                                ' a conflict and adds E0034 on the fixed-code combo.
                                If Not dtFixedCD Is Nothing AndAlso 0 < dtFixedCD.Rows.Count Then
                                    addErrList("E0034", cmb014LMS080F010.Name, lbl013LMS080F010.Text, New String() {"この固定コードは複数", Nothing})
                                End If
                            Finally
                                If Not dtFixedCD Is Nothing Then
                                    dtFixedCD.Dispose()
                                End If
                            End Try
                        Finally
                            cliLTM_DIV1 = Nothing
                        End Try

                    End If


                ' Same check as kind "1", but through clsLTM_DIV2 so that LTM_DIV2 is queried.
                Case "2"

                    If cmb014LMS080F010.Text = "1" Then
                        cliLTM_DIV2 = New clsLTM_DIV2
                        Try

                            dtFixedCD_Div2 = cliLTM_DIV2.getLTM_DIV2_FIXED_CD1(cmb002LMS080F010.Text, txt005LMS080F010.Text)
                            Try
                                If Not dtFixedCD_Div2 Is Nothing AndAlso 0 < dtFixedCD_Div2.Rows.Count Then
                                    addErrList("E0034", cmb014LMS080F010.Name, lbl013LMS080F010.Text, New String() {"この固定コードは複数", Nothing})
                                End If
                            Finally
                                If Not dtFixedCD_Div2 Is Nothing Then
                                    dtFixedCD_Div2.Dispose()
                                End If
                            End Try
                        Finally
                            cliLTM_DIV2 = Nothing
                        End Try
                    End If


            End Select

            'エラーを画面に表示
            If getErrCount() > 0 Then
                ' With errors present the method falls through to the final Return, which yields
                ' False.
                Call nextErrForm()
            Else
                ' Only reached when getErrCount is zero.
                Return True
            End If

        Catch oExcept As Exception
            'ユーザー定義例外
            Throw
        End Try
        ' strErrFlg is never set to True, so this return always gives False for the error path.
        Return strErrFlg
    End Function
    ''' <summary>
    ''' 区分マスタ追加、更新処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdLTM_DIV1()
        log(clsSysMst.logLevel.logDBG, "UpdLTM_DIV1", "区分マスタ更新 Start")
        ' Receives the rows read by execQuery; it is only needed for that call and is released in
        ' the Finally.
        Dim autoList As New System.Collections.ArrayList
        Dim syoriKbn As Integer
        Try

            '<排他制御&トランザクション開始>
            Using dbClass As clsDB = New clsDB(clsSysMst.ctlConfigData, False)
                ' Both kinds follow the same steps: a locking SELECT on the key, then INSERT or
                ' UPDATE depending on the returned value, then the common parameter list.
                Try

                    ' The kind value selects the table; any other value reaches Case Else and the
                    ' method ends without touching the database.
                    Select Case cmb019LMS080F010.Text
                        Case "1"


                            'SQL文設定
                            dbClass.setSQL("SELECT MNGITEM_CD,DIV1_CD,DIV1_NM,DIV1_RNM,DSPORDER,FIXED_CD1 " & _
                                           "FROM LTM_DIV1 WITH(UPDLOCK,ROWLOCK,NOWAIT) " & _
                                           " WHERE MNGITEM_CD=@MNGITEM_CD AND DIV1_CD=@DIV1_CD", False)

                            'パラメータ設定
                            dbClass.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                            ' The key is the pair item code and kind code; the same pair decides
                            ' between insert and update below.
                            dbClass.setParam("@DIV1_CD", clsDB.Enum_dbType.STRING)
                            '値設定
                            dbClass.setVal("@MNGITEM_CD", cmb002LMS080F010.Text)
                            dbClass.setVal("@DIV1_CD", txt005LMS080F010.Text)
                            'DBMSに問い合わせを行う
                            syoriKbn = dbClass.execQuery(GetType(datLMS080F010_Rec), autoList, True)


                            '処理区分がINSERT/UPDATE以外の場合(他に処理していると判断し)、終了する
                            Select Case syoriKbn
                                ' The code treats 0 from execQuery as the insert case and 1 as the
                                ' update case.
                                Case 0
                                    'INSERT
                                    dbClass.setSQL("INSERT INTO LTM_DIV1 ( " & _
                                                   " MNGITEM_CD, " & _
                                                   " DIV1_CD, " & _
                                                   " DIV1_NM, " & _
                                                   " DIV1_RNM, " & _
                                                   " DSPORDER, " & _
                                                   " FIXED_CD1, " & _
                                                   " LASTUPDUSER_CD, " & _
                                                   " LASTUPD_DT " & _
                                                   ") VALUES ( " & _
                                                   "@MNGITEM_CD," & _
                                                   "@DIV1_CD," & _
                                                   "@DIV1_NM," & _
                                                   "@DIV1_RNM," & _
                                                   "@DSPORDER," & _
                                                   "@FIXED_CD1," & _
                                                   "@LASTUPDUSER_CD," & _
                                                   "@LASTUPD_DT" & _
                                                   ")", False)

                                ' The key columns are left out of SET; only the descriptive
                                ' columns and the last-update stamp change.
                                Case 1
                                    'UPDATE
                                    dbClass.setSQL("UPDATE LTM_DIV1 SET DIV1_NM=@DIV1_NM," & _
                                                   "DIV1_RNM=@DIV1_RNM," & _
                                                   "DSPORDER=@DSPORDER," & _
                                                   "FIXED_CD1=@FIXED_CD1," & _
                                                   "LASTUPDUSER_CD=@LASTUPDUSER_CD," & _
                                                   "LASTUPD_DT=@LASTUPD_DT " & _
                                                   " WHERE MNGITEM_CD=@MNGITEM_CD AND DIV1_CD=@DIV1_CD", False)

                                ' Any other value ends the method without a write, and the caller
                                ' still reloads the grid as if the save had run.
                                Case Else
                                    Exit Sub
                            End Select

                            'パラメータ設定
                            dbClass.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                            ' The parameter list is declared again after the new statement,
                            ' covering the two key parameters as well as the data ones.
                            dbClass.setParam("@DIV1_CD", clsDB.Enum_dbType.STRING)
                            dbClass.setParam("@DIV1_NM", clsDB.Enum_dbType.STRING)
                            dbClass.setParam("@DIV1_RNM", clsDB.Enum_dbType.STRING)
                            dbClass.setParam("@DSPORDER", clsDB.Enum_dbType.NUMBER)
                            dbClass.setParam("@FIXED_CD1", clsDB.Enum_dbType.STRING)
                            dbClass.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                            dbClass.setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
                            '値設定
                            dbClass.setVal("@MNGITEM_CD", cmb002LMS080F010.Text)
                            dbClass.setVal("@DIV1_CD", txt005LMS080F010.Text)
                            dbClass.setVal("@DIV1_NM", txt007LMS080F010.Text)
                            dbClass.setVal("@DIV1_RNM", txt009LMS080F010.Text)
                            ' CInt rounds to the nearest even integer on .5, so 2.5 is stored as 2
                            ' and 3.5 as 4; the extra argument is True when the display-order box
                            ' is empty.
                            dbClass.setVal("@DSPORDER", CInt(num011LMS080F010.DblValue), String.IsNullOrEmpty(num011LMS080F010.Text))
                            dbClass.setVal("@FIXED_CD1", cmb014LMS080F010.Text)
                            dbClass.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId)
                            ' The update stamp comes from the client clock, not from the database
                            ' server.
                            dbClass.setVal("@LASTUPD_DT", DateTime.Now)
                            'DBMSに問い合わせを行う
                            syoriKbn = dbClass.execNonQuery()


                        ' Same flow as kind "1", with LTM_DIV2 and its DIV2_* columns and
                        ' datLMS080F010_2_Rec as the row type.
                        Case "2"


                            'SQL文設定
                            dbClass.setSQL( _
                                    "   SELECT MNGITEM_CD" & _
                                    "       , DIV2_CD" & _
                                    "       , DIV2_NM" & _
                                    "       , DIV2_RNM" & _
                                    "       , DSPORDER" & _
                                    "       , FIXED_CD1 " & _
                                    "   FROM LTM_DIV2  WITH(UPDLOCK,ROWLOCK,NOWAIT)  " & _
                                    "   WHERE MNGITEM_CD=@MNGITEM_CD " & _
                                    "    AND DIV2_CD=@DIV2_CD", _
                                    False)

                            'パラメータ設定
                            dbClass.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                            dbClass.setParam("@DIV2_CD", clsDB.Enum_dbType.STRING)
                            '値設定
                            dbClass.setVal("@MNGITEM_CD", cmb002LMS080F010.Text)
                            dbClass.setVal("@DIV2_CD", txt005LMS080F010.Text)


                            'DBMSに問い合わせを行う
                            syoriKbn = dbClass.execQuery(GetType(datLMS080F010_2_Rec), autoList, True)


                            '処理区分がINSERT/UPDATE以外の場合(他に処理していると判断し)、終了する
                            Select Case syoriKbn
                                ' Insert when the locking SELECT gave 0.
                                Case 0
                                    'INSERT
                                    dbClass.setSQL( _
                                            "INSERT INTO LTM_DIV2 ( " & _
                                            "       MNGITEM_CD  " & _
                                            "       , DIV2_CD  " & _
                                            "       , DIV2_NM  " & _
                                            "       , DIV2_RNM  " & _
                                            "       , DSPORDER  " & _
                                            "       , FIXED_CD1  " & _
                                            "       , LASTUPDUSER_CD  " & _
                                            "       , LASTUPD_DT " & _
                                            ") VALUES ( " & _
                                            "        @MNGITEM_CD" & _
                                            "       ,@DIV2_CD" & _
                                            "       ,@DIV2_NM" & _
                                            "       ,@DIV2_RNM" & _
                                            "       ,@DSPORDER" & _
                                            "       ,@FIXED_CD1" & _
                                            "       ,@LASTUPDUSER_CD" & _
                                            "       ,@LASTUPD_DT)", _
                                            False)

                                Case 1
                                    'UPDATE
                                    dbClass.setSQL( _
                                            "UPDATE LTM_DIV2  " & _
                                            "  SET DIV2_NM = @DIV2_NM " & _
                                            "    , DIV2_RNM=@DIV2_RNM " & _
                                            "    , DSPORDER=@DSPORDER " & _
                                            "    , FIXED_CD1=@FIXED_CD1 " & _
                                            "    , LASTUPDUSER_CD=@LASTUPDUSER_CD " & _
                                            "    , LASTUPD_DT=@LASTUPD_DT" & _
                                            " WHERE MNGITEM_CD=@MNGITEM_CD " & _
                                            "   AND DIV2_CD=@DIV2_CD", _
                                            False)

                                ' As for kind "1", any value other than 0 or 1 skips the write.
                                Case Else
                                    Exit Sub
                            End Select

                            'パラメータ設定
                            dbClass.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                            dbClass.setParam("@DIV2_CD", clsDB.Enum_dbType.STRING)
                            dbClass.setParam("@DIV2_NM", clsDB.Enum_dbType.STRING)
                            dbClass.setParam("@DIV2_RNM", clsDB.Enum_dbType.STRING)
                            dbClass.setParam("@DSPORDER", clsDB.Enum_dbType.NUMBER)
                            dbClass.setParam("@FIXED_CD1", clsDB.Enum_dbType.STRING)
                            dbClass.setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                            dbClass.setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
                            '値設定
                            dbClass.setVal("@MNGITEM_CD", cmb002LMS080F010.Text)
                            dbClass.setVal("@DIV2_CD", txt005LMS080F010.Text)
                            dbClass.setVal("@DIV2_NM", txt007LMS080F010.Text)
                            dbClass.setVal("@DIV2_RNM", txt009LMS080F010.Text)
                            ' Same display-order conversion as for kind "1": CInt rounding and the
                            ' empty-box flag.
                            dbClass.setVal("@DSPORDER", CInt(num011LMS080F010.DblValue), String.IsNullOrEmpty(num011LMS080F010.Text))
                            dbClass.setVal("@FIXED_CD1", cmb014LMS080F010.Text)
                            dbClass.setVal("@LASTUPDUSER_CD", clsSysMst.getLoginId)
                            dbClass.setVal("@LASTUPD_DT", DateTime.Now)
                            'DBMSに問い合わせを行う
                            syoriKbn = dbClass.execNonQuery()

                        ' Reached only when the kind combo holds neither "1" nor "2", which
                        ' ChkData's required check does not exclude for other text.
                        Case Else
                            Exit Sub


                    End Select

                    ' Any result other than one written row ends here, but UpdProc still reloads
                    ' and refilters the grid afterwards.
                    If syoriKbn <> 1 Then
                        ' Any count other than one written row ends the method at this point.
                        Exit Sub
                    End If

                Catch oExcept As Exception
                    '例外が発生した時の処理
                    If dbClass.statTran = True Then
                        ' The rollback runs only when clsDB reports an open transaction, then the
                        ' exception goes up to UpdProc and the click or key handler.
                        dbClass.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                    End If
                    'ユーザー定義例外
                    Throw
                End Try
            End Using
            '<排他制御&トランザクション終了>
        Catch oExcept As Exception
            'ユーザー定義例外
            Throw
        Finally
            ' autoList is released whether the write succeeded or failed.
            autoList = Nothing
        End Try
    End Sub
#End Region
#Region "削除処理"
    ''' <summary>
    ''' 削除処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function DelProc() As Boolean
        ' Always returns False on every path that returns; callers learn nothing from the value.
        log(clsSysMst.logLevel.logDBG, "DelProc", "区分削除処理 Start")
        Dim selectNo As Integer
        Try
            ' chkDataCount is True only when exactly one grid row matches the entered item, code
            ' and kind, so the delete always targets an existing, displayed row.
            If chkDataCount() = True Then
                '確認メッセージ
                If confMsg("Q0005", MessageBoxDefaultButton.Button2, New String() {"削除", Nothing}) = MsgBoxResult.Yes Then
                    '管理物タグマスタ削除処理
                    selectNo = getGridCount()
                    ' selectNo is read before the delete so that, after the reload, selGridRecord
                    ' can select the row that moved into the deleted row's position.
                    DelLTM_DIV1()
                    '一覧表示
                    dgv016LMS080F010.DataSource = getAllDiv1()
                    '行制御
                    setDgvRowVisible(cmb002LMS080F010.Text, cmb019LMS080F010.Text)
                    '選択行制御
                    selGridRecord(selectNo, 1)
                    '各入力欄クリア
                    delInput()
                End If
            Else
                ' With all three key fields filled but no matching row the user gets I0001; with
                ' any key field missing the message is E0005.
                If cmb002LMS080F010.Text <> Nothing AndAlso txt005LMS080F010.Text <> Nothing AndAlso cmb019LMS080F010.Text <> Nothing Then
                    showMsg("I0001")
                Else
                    showMsg("E0005")
                End If

            End If
            ' Focus returns to the code box whether or not anything was deleted.
            txt005LMS080F010.Select()

        Catch oExcept As Exception
            'ユーザー定義例外
            Throw
        End Try
        Return False
    End Function
    ''' <summary>
    ''' 区分マスタ削除処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DelLTM_DIV1()
        ' Runs only after chkDataCount matched a grid row whose KBN came from getAllDiv1, so the
        ' kind here is "1" or "2".
        log(clsSysMst.logLevel.logDBG, "DelLTM_DIV1", "区分マスタ削除 Start")
        Dim count As Integer
        Try
            '<トランザクション開始>
            Using dbClass As clsDB = New clsDB(clsSysMst.ctlConfigData, False)
                Try

                    ' This method opens the transaction itself and commits it after the delete
                    ' statement.
                    dbClass.ctlTran(clsDB.Enum_TranCtl.tranStart, False)
                    ' The kind picks the table; both branches delete by the same item and code
                    ' pair.
                    Select Case cmb019LMS080F010.Text
                        Case "1"
                            'SQL文設定
                            dbClass.setSQL("DELETE FROM LTM_DIV1 " & _
                                            "WHERE MNGITEM_CD=@MNGITEM_CD AND DIV1_CD=@DIV1_CD", False)
                            'パラメータ設定
                            dbClass.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                            dbClass.setParam("@DIV1_CD", clsDB.Enum_dbType.STRING)
                            '値設定
                            dbClass.setVal("@MNGITEM_CD", cmb002LMS080F010.Text)
                            dbClass.setVal("@DIV1_CD", txt005LMS080F010.Text)
                        Case "2"
                            'SQL文設定
                            dbClass.setSQL( _
                                        "DELETE FROM       LTM_DIV2 " & _
                                        "WHERE MNGITEM_CD=@MNGITEM_CD " & _
                                        "  AND DIV2_CD=@DIV2_CD", False)
                            'パラメータ設定
                            dbClass.setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                            dbClass.setParam("@DIV2_CD", clsDB.Enum_dbType.STRING)
                            '値設定
                            dbClass.setVal("@MNGITEM_CD", cmb002LMS080F010.Text)
                            dbClass.setVal("@DIV2_CD", txt005LMS080F010.Text)
                    End Select
                    'DBMSに問い合わせを行う
                    count = dbClass.execNonQuery(False)


                    ' The commit happens before the row count is looked at, so the deleted count
                    ' does not affect whether the change is kept.
                    dbClass.ctlTran(clsDB.Enum_TranCtl.tranCom, False)

                    ' Nothing follows this check, so the count only decides an early exit from the
                    ' Try.
                    If count <> 1 Then
                        Exit Sub
                    End If
                Catch oExcept As Exception
                    'トランザクションが開始されている場合
                    If dbClass.statTran = True Then
                        ' On failure, an open transaction is rolled back before the exception is
                        ' passed to DelProc.
                        dbClass.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                    End If

                    'ユーザー定義例外
                    Throw
                End Try
            End Using
            '<トランザクション終了>

        Catch oExcept As Exception
            'ユーザー定義例外
            Throw
        End Try
    End Sub
#End Region

#Region "表示処理"

    ''' <summary>
    ''' データグリッドの行選択処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelLTM_DIV1()
        log(clsSysMst.logLevel.logDBG, "SelLTM_DIV1", "区分マスタ表示 Start")
        Try
            ' When the grid has no current cell, for example right after setDgvRowVisible cleared
            ' it, nothing is copied into the entry area.
            If dgv016LMS080F010.CurrentCell Is Nothing OrElse _
               dgv016LMS080F010.CurrentCell.ColumnIndex < 0 OrElse _
               dgv016LMS080F010.CurrentCell.RowIndex < 0 Then

                Exit Sub
            End If

            '選択データを各入力項目にセット
            For Each col As DataGridViewColumn In dgv016LMS080F010.Columns

                ' Values are matched by each column's DataPropertyName, so the grid's column order
                ' decides the order in which fields are set.
                Select Case col.DataPropertyName
                    ' The item must be set before the DIV1_CD case, because SelDivCD_Mng builds
                    ' the kind list from the item combo's text.
                    Case "MNGITEM_CD"
                        '' 管理物コード
                        cmb002LMS080F010.Text = chkNULL(dgv016LMS080F010.Rows(dgv016LMS080F010.CurrentRow.Index).Cells(col.Index).Value)
                    ' SelDivCD_Mng clears the kind combo, so a KBN column that comes after DIV1_CD
                    ' sets the kind afterwards; were KBN handled first, its value would be wiped
                    ' here.
                    Case "DIV1_CD"
                        '管理物コードにあわせた区分コードコンボ内容の決定
                        SelDivCD_Mng()

                        txt005LMS080F010.Text = chkNULL(dgv016LMS080F010.Rows(dgv016LMS080F010.CurrentRow.Index).Cells(col.Index).Value)

                    Case "DIV1_NM"
                        txt007LMS080F010.Text = chkNULL(dgv016LMS080F010.Rows(dgv016LMS080F010.CurrentRow.Index).Cells(col.Index).Value)

                    Case "DIV1_RNM"
                        txt009LMS080F010.Text = chkNULL(dgv016LMS080F010.Rows(dgv016LMS080F010.CurrentRow.Index).Cells(col.Index).Value)

                    Case "DSPORDER"
                        num011LMS080F010.Text = chkNULL(dgv016LMS080F010.Rows(dgv016LMS080F010.CurrentRow.Index).Cells(col.Index).Value)

                    Case "FIXED_CD1"
                        cmb014LMS080F010.Text = chkNULL(dgv016LMS080F010.Rows(dgv016LMS080F010.CurrentRow.Index).Cells(col.Index).Value)

                    ' KBN is the '1' or '2' literal from getAllDiv1 and must match a DIV_CD entry
                    ' in the kind combo just rebuilt.
                    Case "KBN"
                        '' 種別コード
                        cmb019LMS080F010.Text = chkNULL(dgv016LMS080F010.Rows(dgv016LMS080F010.CurrentRow.Index).Cells(col.Index).Value)

                    ' Columns such as MNGITEM_NM or DIV1TITLE have no entry field and are skipped.
                    Case Else
                        ' 表示しないカラムであれば、表示処理をスキップ
                        Continue For

                End Select
            Next

        Catch oExcept As Exception
            ' ユーザー定義例外
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' DBから取得した値がnullだった場合に空を返す処理
    ''' </summary>
    ''' <param name="pValue">保証するDBから取得した値</param>
    ''' <returns>pValueがnullの時、空を返却（それ以外は文字列に変換して返却）</returns>
    ''' <remarks></remarks>
    Private Function chkNULL(ByVal pValue As Object) As String
        log(clsSysMst.logLevel.logDBG, "chkNULL", "DBNULL対応 START")
        Try
            ' Only DBNull is mapped to an empty string; any other value is turned into text with
            ' ToString.
            If Convert.DBNull.Equals(pValue) Then
                Return ""
            Else
                Return pValue.ToString
            End If
        Catch oExcept As Exception
            ' ユーザー定義例外
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 区分コード コンボ表示用
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelDivCD_Mng()
        log(clsSysMst.logLevel.logDBG, "SelDivCD_Mng", "区分コード表示処理 Start")
        Try
            Dim selectTitle() As DataRow
            Dim i As DataRow

            '管理物入力値を条件として処理
            With cmbMngData
                ' Picks the rows of cmbMngData for the chosen item; an item with both titles gives
                ' two rows, kind "1" and kind "2", while an unknown or empty item gives none.
                selectTitle = .Select("MNGITEM_CD" & "='" & cliCom.getDtItmValue(cmb002LMS080F010.Text) & "'")
            End With

            ' The rows are rebuilt on each call, so the kind list always belongs to the item
            ' currently in cmb002.
            comboSorce.Rows.Clear()
            '取得できたレコードがある場合 
            '管理物が一致する区分コードコンボデータを成形
            For Each i In selectTitle
                With comboSorce
                    ' Each new row is appended and then filled through the last row index, which
                    ' is the row just added.
                    .Rows.Add()
                    'コンボボックスデータを成形
                    .Rows(.Rows.Count - 1).Item("MNGITEM_CD") = chkNULL(i.Item("MNGITEM_CD"))  '管理物コードデータ
                    .Rows(.Rows.Count - 1).Item("DIV_CD") = chkNULL(i.Item("DIV_CD"))  '区分コード
                    .Rows(.Rows.Count - 1).Item("TITLE") = chkNULL(i.Item("TITLE"))    '区分コードタグ名
                End With
            Next

            ' The combo is bound to a copy, so the next Rows.Clear on comboSorce does not empty
            ' the list the combo is showing.
            cmb019LMS080F010.DataSource = comboSorce.Copy
            cmb019LMS080F010.DisplayMember = "DIV_CD"
            cmb019LMS080F010.DisplayMemberEx = "TITLE"
            cmb019LMS080F010.ValueMember = "DIV_CD"
            ' The kind text is cleared after binding, so the user or SelLTM_DIV1 must choose the
            ' kind again for the new item.
            cmb019LMS080F010.Text = Nothing
        Catch oExcept As Exception
            ' ユーザー定義例外
            Throw
        End Try
    End Sub
#End Region

#Region "DB処理"
    ''' <summary>
    ''' 区分一覧画面表示
    ''' </summary>
    ''' <returns>[OK]名称リスト / [NG]Nothing</returns>
    ''' <remarks></remarks>
    Private Function getAllDiv1() As DataTable
        log(clsSysMst.logLevel.logDBG, "getAllDiv1", "区分一覧 Start")
        ' 返却用DataTable
        Dim dtRtn As New DataTable
        Try

            ' DB接続
            Using dbClass As clsDB = New clsDB(clsSysMst.ctlConfigData, False)
                ' UNION takes its column names from the first SELECT, so LTM_DIV2 rows appear
                ' under DIV1TITLE, DIV1_CD, DIV1_NM and DIV1_RNM, and KBN ('1' or '2') is what
                ' tells the kinds apart. The LEFT JOIN keeps kind rows whose item is missing from
                ' LTM_MNGITEM, with null item names.
                dbClass.setSQLDa( _
                        "     SELECT LTM_DIV1.MNGITEM_CD" & _
                        "       , MNGITEM_NM" & _
                        "       , MNGITEM_RNM" & _
                        "       , '1' AS KBN" & _
                        "       , DIV1TITLE" & _
                        "       , DIV1_CD" & _
                        "       , DIV1_NM" & _
                        "       , DIV1_RNM" & _
                        "       , LTM_DIV1.FIXED_CD1" & _
                        "       , LTM_DIV1.DSPORDER " & _
                        "    FROM LTM_DIV1    LEFT JOIN LTM_MNGITEM  " & _
                        "      ON LTM_DIV1.MNGITEM_CD = LTM_MNGITEM.MNGITEM_CD  " & _
                        " UNION " & _
                        " SELECT LTM_DIV2.MNGITEM_CD" & _
                        "       , MNGITEM_NM" & _
                        "       , MNGITEM_RNM" & _
                        "       , '2' AS KBN" & _
                        "       , DIV2TITLE" & _
                        "       , DIV2_CD" & _
                        "       , DIV2_NM" & _
                        "       , DIV2_RNM" & _
                        "       , LTM_DIV2.FIXED_CD1" & _
                        "       , LTM_DIV2.DSPORDER " & _
                        "    FROM LTM_DIV2    LEFT JOIN LTM_MNGITEM  " & _
                        "      ON LTM_DIV2.MNGITEM_CD = LTM_MNGITEM.MNGITEM_CD  " & _
                        " ORDER BY MNGITEM_CD, KBN, DIV1_CD", _
                        False)

                ' SQL実行
                dbClass.execQueryDa(dtRtn)

            End Using

        Catch oExcept As Exception
            ' ユーザー定義例外
            Throw
        End Try
        ' The grid binds this table directly; setDgvRowVisible, setInput and chkDataCount all
        ' depend on the grid's DataSource being this DataTable.
        Return dtRtn
    End Function

    ''' <summary>
    ''' 管理物コードコンボ表示用データを取得します。
    ''' </summary>
    ''' <returns>[OK]管理物リスト / [NG]Nothing</returns>
    ''' <remarks></remarks>
    Private Function getMngCmb() As DataTable
        log(clsSysMst.logLevel.logDBG, "getMngCmb", "管理物コードコンボ表示用データ取得 Start")
        ' 返却用DataTable
        Dim dtRtn As New DataTable
        Try
            ' DB接続
            Using dbClass As clsDB = New clsDB(clsSysMst.ctlConfigData, False)
                ' Lists only items that have at least one kind title, since an item with neither
                ' title would have no entry in the kind combo.
                dbClass.setSQLDa( _
                    " SELECT MNGITEM_CD" & _
                    "      , MNGITEM_NM" & _
                    "  FROM LTM_MNGITEM" & _
                    " WHERE DIV1TITLE IS NOT NULL" & _
                    "    OR DIV2TITLE IS NOT NULL", _
                    False)

                ' SQL実行
                dbClass.execQueryDa(dtRtn)

            End Using

        Catch oExcept As Exception
            ' ユーザー定義例外
            Throw
        End Try
        Return dtRtn
    End Function

    ''' <summary>
    ''' 各入力項目 クリア処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub delInputMng()
        log(clsSysMst.logLevel.logDBG, "delInputMng", "各入力項目クリア処理 Start")
        Try
            ' An item change clears everything below the item, including the kind, because
            ' SelDivCD_Mng gives the kind combo a new list.
            cmb019LMS080F010.Text = Nothing
            txt005LMS080F010.Text = Nothing
            txt007LMS080F010.Text = Nothing
            txt009LMS080F010.Text = Nothing
            num011LMS080F010.Text = Nothing
            cmb014LMS080F010.Text = Nothing

        Catch oExcept As Exception
            ' ユーザー定義例外
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 管理項目以外 クリア処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub delInput()
        log(clsSysMst.logLevel.logDBG, "delInput", "各入力項目クリア処理 Start")
        Try
            ' Clears the fields under the kind while keeping item and kind, so the next code is
            ' entered in the same context.
            txt005LMS080F010.Text = Nothing
            txt007LMS080F010.Text = Nothing
            txt009LMS080F010.Text = Nothing
            num011LMS080F010.Text = Nothing
            cmb014LMS080F010.Text = Nothing

        Catch oExcept As Exception
            ' ユーザー定義例外
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 各入力項目 クリア処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub delInputAll()
        log(clsSysMst.logLevel.logDBG, "delInputAll", "全入力項目クリア処理 Start")
        Try
            ' Clears the item and the fields under the kind but leaves the kind combo's text
            ' unchanged.
            cmb002LMS080F010.Text = Nothing
            txt005LMS080F010.Text = Nothing
            txt007LMS080F010.Text = Nothing
            txt009LMS080F010.Text = Nothing
            num011LMS080F010.Text = Nothing
            cmb014LMS080F010.Text = Nothing

        Catch oExcept As Exception
            ' ユーザー定義例外
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' 各入力項目 表示処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setInput()
        log(clsSysMst.logLevel.logDBG, "setInput", "各入力項目表示 Start")

        Try
            Dim Grid As DataTable

            Dim selectDef() As DataRow
            ' Looks up the row with the entered item, code and kind among the grid's rows; when
            ' the grid has no data source, the fields keep their current values.
            If dgv016LMS080F010.DataSource IsNot Nothing Then

                ' The grid's DataSource holds the DataTable from getAllDiv1; DataTable.Select
                ' searches all its rows regardless of the RowFilter on its view.
                Grid = dgv016LMS080F010.DataSource
                '画面項目にグリッドの内容を表示する
                selectDef = Grid.Select("MNGITEM_CD='" & cliCom.getDtItmValue(cmb002LMS080F010.Text) & "' AND DIV1_CD='" & cliCom.getDtItmValue(txt005LMS080F010.Text) & "' AND KBN='" & cliCom.getDtItmValue(cmb019LMS080F010.Text) & "'")

                ' The fields are filled only when exactly one row matches and focus is not on the
                ' save button; otherwise they are emptied. Example: item "M01", code "A", kind "2"
                ' with one such row fills name, short name, order and fixed code.
                If selectDef.Length = 1 And Not Me.ActiveControl.Name = btn006LMS000F010.Name Then
                    '画面にデータをセット
                    txt007LMS080F010.Text = selectDef(0).Item("DIV1_NM").ToString
                    txt009LMS080F010.Text = selectDef(0).Item("DIV1_RNM").ToString
                    num011LMS080F010.Text = selectDef(0).Item("DSPORDER").ToString
                    cmb014LMS080F010.Text = selectDef(0).Item("FIXED_CD1").ToString
                Else
                    ' A new code, or a save click that triggers validation, leaves the data fields
                    ' empty for fresh entry.
                    txt007LMS080F010.Text = ""
                    txt009LMS080F010.Text = ""
                    num011LMS080F010.Text = ""
                    cmb014LMS080F010.Text = ""

                End If

            End If


        Catch oExcept As Exception
            ' ユーザー定義例外
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' 区分マスタから区分データ取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getCmbMngCon() As DataTable
        log(clsSysMst.logLevel.logDBG, "getCmbCon", "区分コードデータ取得 Start")
        ' 返却用DataTable
        Dim dtRtn As New DataTable

        ' Builds one row per item and kind that has a title: DIV_CD '1' with DIV1TITLE and DIV_CD
        ' '2' with DIV2TITLE, both under the column name TITLE taken from the first SELECT.
        ' SelDivCD_Mng filters this table by item.
        Try
            ' DB接続
            '管理物と区分のコンボボックスに用いるデータを取得

            Using dbClass As clsDB = New clsDB(clsSysMst.ctlConfigData, False)
                'SQL文設定
                dbClass.setSQLDa( _
                        "   SELECT '1' AS DIV_CD" & _
                        "       , MNGITEM_CD" & _
                        "       , DIV1TITLE AS TITLE" & _
                        "   FROM  LTM_MNGITEM " & _
                        " WHERE  DIV1TITLE IS NOT NULL " & _
                        " UNION" & _
                        " SELECT '2' AS DIV_CD" & _
                        "       , MNGITEM_CD" & _
                        "       , DIV2TITLE" & _
                        "   FROM  LTM_MNGITEM " & _
                        " WHERE  DIV2TITLE IS NOT NULL", _
                        False)

                ' SQL実行
                dbClass.execQueryDa(dtRtn)

            End Using

        Catch oExcept As Exception
            ' ユーザー定義例外
            Throw
        End Try
        Return dtRtn
    End Function

    ''' <summary>
    ''' データ有無チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function chkDataCount() As Boolean
        log(clsSysMst.logLevel.logDBG, "chkDataCount", "データの有無チェック Start")
        '項目の関連チェック
        Dim chkGrid As DataTable
        Try
            Dim selectDef() As DataRow
            ' With no grid data source the method falls through and returns False.
            If dgv016LMS080F010.DataSource IsNot Nothing Then

                chkGrid = dgv016LMS080F010.DataSource

                ' Same three-part key as setInput: item, code under DIV1_CD (which also holds
                ' kind-2 codes) and KBN.
                selectDef = chkGrid.Select("MNGITEM_CD='" & cliCom.getDtItmValue(cmb002LMS080F010.Text) & "' AND DIV1_CD='" & cliCom.getDtItmValue(txt005LMS080F010.Text) & "' AND KBN='" & cliCom.getDtItmValue(cmb019LMS080F010.Text) & "'")

                ' Zero matches and several matches both count as no data, so a delete needs
                ' exactly one row.
                If selectDef.Length = 1 Then


                    Return True

                Else
                    Return False
                End If
            End If

        Catch oExcept As Exception
            ' ユーザー定義例外
            Throw
        End Try
        ' Reached only when the grid has no data source.
        Return False
    End Function


    ''' <summary>
    ''' 画面の全ての入力をデータグリッドに表示
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub setDgvRowVisible(ByVal pValueMngItem As String, ByVal pValueKBN As String)
        log(clsSysMst.logLevel.logDBG, "setDgvRowVisible", "一覧の行制御 START")

        Try


            '新しい行追加等によって選択セルが表示できなくなる動作に対応しないため、
            'データグリッドの選択セルを解除します。
            dgv016LMS080F010.CurrentCell = Nothing

            ' 位置（CurrencyManager.Position）の行は非表示にできないため、一覧のデータの絞込みで表示する。
            ' With both item and kind chosen, only rows of that item and kind are shown. With only the
            ' item chosen, rows of that item with a non-empty MNGITEM_RNM are shown. With no item
            ' chosen, every row is shown.
            Dim filter As String = String.Empty
            ' Example: item "M01" with kind "1" gives MNGITEM_CD='M01' AND KBN='1'; item "M01"
            ' with no kind gives MNGITEM_CD='M01' AND ISNULL(MNGITEM_RNM,'')<>'', which also hides
            ' rows whose item is missing from LTM_MNGITEM.
            If pValueMngItem <> Nothing AndAlso pValueKBN <> Nothing Then
                filter = "MNGITEM_CD='" & cliCom.getDtItmValue(pValueMngItem) & "' AND KBN='" & cliCom.getDtItmValue(pValueKBN) & "'"
            ElseIf pValueMngItem <> Nothing Then
                filter = "MNGITEM_CD='" & cliCom.getDtItmValue(pValueMngItem) & "' AND ISNULL(MNGITEM_RNM,'')<>''"
            End If
            ' The filter is applied to the DataTable's DefaultView, which the grid shows, so rows
            ' that fail it are removed from the grid rather than marked invisible.
            CType(dgv016LMS080F010.DataSource, DataTable).DefaultView.RowFilter = filter

            ' After filtering, the first visible row is selected when there is one.
            If dgv016LMS080F010.Rows.Count > 0 Then
                dgv016LMS080F010.Rows(0).Selected = True

            End If
        Catch oExcept As Exception
            ' ユーザー定義例外
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' グリッドの該当レコード件数を取得する。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getGridCount() As Integer
        log(clsSysMst.logLevel.logDBG, "getGridCount", "グリッドの選択レコード取得 Start")
        Try
            '該当レコードの数を取得
            Dim i As Integer
            Dim recNo As Integer = 0

            Dim strMngItemCD As String
            Dim StrDiv1CD As String
            Dim strDiv1_kbn As String

            ' Walks every grid row, and the last matching row wins.
            For i = 0 To dgv016LMS080F010.RowCount - 1
                ' Cells at positions 0, 3 and 8 are compared with the item combo, code box and
                ' kind combo respectively, using the same culture comparison as the code box
                ' (ignoring case, kana type and width).
                strMngItemCD = CStr(dgv016LMS080F010.Rows(i).Cells(0).Value)
                StrDiv1CD = CStr(dgv016LMS080F010.Rows(i).Cells(3).Value)
                strDiv1_kbn = CStr(dgv016LMS080F010.Rows(i).Cells(8).Value)

                '検索データが一致したら、レコード番号を取得
                If CultureInfo.CurrentCulture.CompareInfo.Compare(cmb002LMS080F010.Text, strMngItemCD, CompareOptions.IgnoreCase Or CompareOptions.IgnoreKanaType Or CompareOptions.IgnoreWidth) = 0 _
                   AndAlso CultureInfo.CurrentCulture.CompareInfo.Compare(txt005LMS080F010.Text, StrDiv1CD, CompareOptions.IgnoreCase Or CompareOptions.IgnoreKanaType Or CompareOptions.IgnoreWidth) = 0 _
                   AndAlso CultureInfo.CurrentCulture.CompareInfo.Compare(cmb019LMS080F010.Text, strDiv1_kbn, CompareOptions.IgnoreCase Or CompareOptions.IgnoreKanaType Or CompareOptions.IgnoreWidth) = 0 Then
                    ' With no match recNo stays 0, which is the same result as a match at row 0.
                    recNo = i
                End If
            Next

            ' DelProc uses this index before deleting and selGridRecord uses it to scroll to the
            ' matching row.
            Return recNo

        Catch oExcept As Exception
            ' ユーザー定義例外
            Throw
        End Try

    End Function

    ''' <summary>
    ''' グリッドの指定したレコードの表示処理
    ''' </summary>
    ''' <param name="selectNo">選択したレコード番号</param>
    ''' <param name="Prc">削除(1)処理かそれ以外(0)</param>
    ''' <remarks></remarks>
    Private Sub selGridRecord(ByVal selectNo As Integer, ByVal Prc As Integer)
        log(clsSysMst.logLevel.logDBG, "selGridRecord", "グリッドのレコード選択処理 Start")
        Try
            ' Prc 0 finds the row of the entered key; Prc 1 reselects by position after a delete,
            ' using the index taken before the reload.
            Select Case Prc
                Case 0
                    'データがなかった場合、且つレコードが複数ある場合、一番上の行を表示
                    selectNo = getGridCount()

                    ' The selectNo argument is replaced here, and a result of 0 is treated like no
                    ' match, so both a match at row 0 and no match go to the row 0 branch.
                    If selectNo <> Nothing Then
                        dgv016LMS080F010.Rows(selectNo).Selected = True
                        dgv016LMS080F010.FirstDisplayedScrollingRowIndex = selectNo
                    Else
                        ' Row 0 is selected and scrolled to only when it is visible; an empty grid
                        ' leaves the selection alone.
                        If dgv016LMS080F010.Rows.Count > 0 AndAlso dgv016LMS080F010.Rows(0).Visible = True Then
                            dgv016LMS080F010.Rows(0).Selected = True
                            dgv016LMS080F010.FirstDisplayedScrollingRowIndex = 0
                        End If

                    End If
                ' Example: a 10-row grid with the deleted row at index 4 leaves 9 rows, and index
                ' 4, the next row, is selected.
                Case 1
                    '前の行を表示する
                    Select Case selectNo
                        Case 0
                            Exit Sub
                        ' Example: deleting index 9 of 10 leaves 9 rows, so selectNo equals
                        ' RowCount and the new last row, index 8, is selected.
                        Case dgv016LMS080F010.RowCount
                            '選択された行が最終行（1行でない）の時、現在の最終行を選択する
                            dgv016LMS080F010.Rows(dgv016LMS080F010.RowCount - 1).Selected = True
                            dgv016LMS080F010.FirstDisplayedScrollingRowIndex = dgv016LMS080F010.RowCount - 1
                        ' Any index still inside the shrunken grid is selected as it is; larger
                        ' values fall to Case Else and nothing is selected.
                        Case Is < dgv016LMS080F010.RowCount
                            dgv016LMS080F010.Rows(selectNo).Selected = True
                            dgv016LMS080F010.FirstDisplayedScrollingRowIndex = selectNo
                        Case Else
                            Exit Sub
                    End Select
            End Select
        Catch oExcept As Exception
            ' ユーザー定義例外
            Throw
        End Try
    End Sub

#End Region
#End Region


#Region "ファンクションキー"

    ''' <summary>
    ''' F7キー押下処理
    ''' </summary>
    ''' <returns>処理が行われた場合、true</returns>
    ''' <remarks></remarks>
    Public Overrides Function F7KeyProc() As Boolean
        log(clsSysMst.logLevel.logDBG, "F7KeyProc", "Ｆ７キー押下 Start")
        Try
            ' The base processing runs first, then the same save path as the save button.
            MyBase.F7KeyProc()
            UpdProc()
        Catch oExcept As Exception
            ' ユーザー定義例外
            Throw
        End Try
        ' Returns True whenever UpdProc returns, including when ChkData stopped the save.
        Return True
    End Function


    ''' <summary>
    ''' F5キー押下処理
    ''' </summary>
    ''' <returns>処理が行われた場合、true</returns>
    ''' <remarks></remarks>
    Public Overrides Function F5KeyProc() As Boolean
        log(clsSysMst.logLevel.logDBG, "F5KeyProc", "Ｆ５キー押下 Start")
        Try
            ' The base processing runs first, then the same delete path as the delete button.
            MyBase.F5KeyProc()
            DelProc()
        Catch oExcept As Exception
            ' ユーザー定義例外
            Throw
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Enterキー押下処理
    ''' </summary>
    ''' <returns>true</returns>
    ''' <remarks>
    ''' </remarks>
    Public Overrides Function EnterProc() As Boolean
        log(clsSysMst.logLevel.logDBG, "EnterProc", "ＥＮＴＥＲキーによるグリッド入力部反映 Start")

        Try

            ' Enter on the grid copies the current row into the entry area; on any other control
            ' the base class handles the key.
            If Me.ActiveControl.Name = dgv016LMS080F010.Name Then
                If dgv016LMS080F010.CurrentCell Is Nothing OrElse _
               dgv016LMS080F010.CurrentCell.ColumnIndex < 0 OrElse _
               dgv016LMS080F010.CurrentCell.RowIndex < 0 Then

                    '選択セルが取れない、かつ空行の場合都度mybase処理を行う-------------
                    Return MyBase.EnterProc()

                End If

                '選択中セルを代表行とし、入力項目を更新する
                Call SelLTM_DIV1()
                ' True tells the caller that Enter was handled here, after SelLTM_DIV1 has filled
                ' the fields.
                Return True

            Else
                ' Enter on an entry control is passed to the base class, whose behavior is defined
                ' outside this class.
                Return MyBase.EnterProc()
            End If

        Catch oExcept As Exception
            ' ユーザー定義例外
            Throw
        End Try
    End Function


#End Region


End Class

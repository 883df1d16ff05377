''' <summary>
''' 患者検索画面Class
''' </summary>
''' <remarks></remarks>
Public Class LSR010F040
    Inherits LSR000F020

#Region "定数"
    ''' <summary>
    ''' 選択(一覧)
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CST_CLM_SELECTED As String = "c01001LSR010F040"

    ''' <summary>
    ''' 患者番号(一覧)
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CST_CLM_PATIENT_NO As String = "c02001LSR010F040"

    ''' <summary>
    ''' 表示項目画面表示時
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CST_SHOW_XSP040F010 As String = "XSP040F010"

    ''' <summary>
    ''' ソート画面表示時
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CST_SHOW_XSP020F010 As String = "XSP020F010"


    ''' <summary>
    ''' 検索時画面表示時
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CST_SHOW_LSR010F050 As String = "LSR010F050"

    ''' <summary>
    ''' 患者確認画面表示時
    ''' </summary>
    ''' <remarks></remarks>
    Private Const CST_SHOW_XSP070F010 As String = "XSP070F010"


    ''' <summary>
    ''' 件数ゼロ
    ''' </summary>
    ''' <remarks></remarks>
    Private Const Count_Zero As Integer = 0

#End Region

#Region "変数"
    ''' <summary>
    ''' 患者検索用テーブルデータアクセス
    ''' </summary>
    ''' <remarks></remarks>
    Dim cliXTM_ITMSEL_LIST As XSP.clsXTM_ITMSEL_LIST

    ''' <summary>
    ''' 性別データアクセスクラス
    ''' </summary>
    ''' <remarks></remarks>
    Dim cliXTM_GENDER As XSP.clsXTM_GENDER

    ''' <summary>
    ''' 一覧ソートクラス
    ''' </summary>
    ''' <remarks></remarks>
    Dim cliGridSort As XSP.clsGridSort

    ''' <summary>
    ''' 共通関数クラス
    ''' </summary>
    ''' <remarks></remarks>
    Dim cliCom As XSP.clsCom

    ''' <summary>
    ''' 変更可能な項目一覧
    ''' </summary>
    ''' <remarks></remarks>
    Dim arXTM_ITEMLIST As ArrayList = Nothing

    ''' <summary>
    ''' 表示項目一覧
    ''' </summary>
    ''' <remarks></remarks>
    Dim arXTM_SELECTLIST As ArrayList = Nothing


    ''' <summary>
    ''' 親画面
    ''' </summary>
    ''' <remarks></remarks>
    Dim pFrm As XCM.frmBase

#End Region

#Region "プロパティ"

    ''' <summary>
    ''' 検索時画面
    ''' </summary>
    ''' <remarks></remarks>
    Private fLSR010F050 As LSR010F050 = Nothing

    ''' <summary>
    ''' XSP070F010 患者情報参照画面
    ''' </summary>
    ''' <remarks></remarks>
    Private fXSP070F010 As XSP.XSP070F010 = Nothing

    ''' <summary>
    ''' XSP040F010 表示項目画面
    ''' </summary>
    ''' <remarks></remarks>
    Private fXSP040F010 As XSP.XSP040F010 = Nothing

    ''' <summary>
    ''' XSP020F010 ソート画面
    ''' </summary>
    ''' <remarks></remarks>
    Private fXSP020F010 As XSP.XSP020F010 = Nothing


    ''' <summary>
    ''' CorePase_From(検索時連番)
    ''' </summary>
    ''' <remarks></remarks>
    Private pValueSearchNo As Integer = Nothing

    ''' <summary>
    ''' 現在ブラウザにて開かれている患者情報画面
    ''' </summary>
    ''' <remarks>fXSP070F010と一致</remarks>
    Private pShownValuePatientNo As String = Nothing

    ''' <summary>
    ''' 現在開かれてる患者画像の画面モード
    ''' </summary>
    ''' <remarks></remarks>
    Private pShowMode As XSP.XSP000F030.Enum_XSP000F030_ExeMode = Nothing

    ''' <summary>
    ''' 終了区分(False:検索へ True:閉じる)
    ''' </summary>
    ''' <remarks></remarks>
    Private pReturnValue As XCM.frmBase.Enum_FormReturn

    ''' <summary>
    ''' ロード処理完了チェックフラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private pLoadFlg As Boolean = True

#End Region

#Region "画面イベント"

    Public Sub New(pSearchNo As Object)
        InitializeComponent()
        ' A Nothing argument converts to 0. A value that cannot be converted to Integer raises an
        ' exception out of the constructor.
        pValueSearchNo = CType(pSearchNo, Integer)
    End Sub

    ''' <summary>
    ''' 画面表示時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LSR010F040_Load(ByVal sender As System.Object, _
                  ByVal e As System.EventArgs) Handles Me.Load

        ' Load only prepares the helpers and chooses the column layout. The rows themselves are
        ' queried later, in the Shown handler, through GridSet.
        log(clsSysMst.logLevel.logNML, "LSR010F040_Load", "画面ロード START")

        Dim grdStyle As XSP.clsGridStyle = Nothing

        Try

            ' The style helper is needed only inside this handler, so Finally releases it whether
            ' or not loading succeeds.
            grdStyle = New XSP.clsGridStyle

            '一覧ソートクラス初期化・セット
            cliXTM_ITMSEL_LIST = New XSP.clsXTM_ITMSEL_LIST()
            ' cliXTM_GENDER is used later by setPatientUpd to look up gender names. cliGridSort is
            ' used by header-click sorting, and cliCom by chkFindRecord.
            cliXTM_GENDER = New XSP.clsXTM_GENDER()
            cliGridSort = New XSP.clsGridSort()
            cliCom = New XSP.clsCom()
            '親画面をセット
            pFrm = CType(Me.Owner, XCM.frmBase)

            ' Columns come only from the layout lists applied below, not from the DataTable, so a
            ' query column with no matching grid column stays hidden.
            dgv001LSR010F040.AutoGenerateColumns = False

            '表年度一覧初期表示プロシージャコール
            '固定ソース内で定義（一覧）
            arXTM_ITEMLIST = cliXTM_ITMSEL_LIST.getDispDefaultClm(Me.Name, dgv001LSR010F040.Name)

            'カラムの一覧を取得(ユーザ毎）
            arXTM_SELECTLIST = cliXTM_ITMSEL_LIST.getDispClm(Me.Name, dgv001LSR010F040.Name, _userID)

            ' Select Case True takes the first case that is true. The user's saved layout
            ' (arXTM_SELECTLIST) wins over the default layout (arXTM_ITEMLIST). When both are
            ' Nothing, no layout is applied.
            Select Case True
                Case Not arXTM_SELECTLIST Is Nothing
                    'データが存在する場合はそれを設定
                    cliXTM_ITMSEL_LIST.setDispClm(dgv001LSR010F040, arXTM_SELECTLIST)
                Case Not arXTM_ITEMLIST Is Nothing
                    'ない場合は仮一覧をセット
                    cliXTM_ITMSEL_LIST.setDispClm(dgv001LSR010F040, arXTM_ITEMLIST)
                Case Else
            End Select

            '行の高さをセット
            grdStyle.setGridHeight(dgv001LSR010F040)

            ' Clearing pLoadFlg is what lets the CellClick and CellDoubleClick handlers act. It
            ' stays True if any earlier step throws.
            pLoadFlg = False

        Catch ex As Exception
            ' On failure the screen cancels itself. The parent gets a cancel flag when it was
            ' already set, the return value becomes CANCEL, and auto-validation is disabled so no
            ' control can hold the close back.
            ErrorProc(ex, True)
            If Not pFrm Is Nothing Then pFrm.setCancelFlg(True)
            ' FormClosing carries this value to the parent through backForm.
            pReturnValue = XCM.frmBase.Enum_FormReturn.CANCEL
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Close()
        Finally
            grdStyle = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 画面表示後処理（グリッドの生成処理等）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LSR010F040_Shown(ByVal sender As Object, _
                        ByVal e As System.EventArgs) Handles Me.Shown

        ' Shown fires after the form is visible, so the grid query runs with the screen already on
        ' display.
        log(clsSysMst.logLevel.logNML, "LSR010F040_Shown", "画面表示 START")

        Try
            ' GridSet either returns True or throws. An exception is reported by ErrorProc below
            ' and the form stays open.
            If GridSet() = False Then
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' フォームクローズイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LSR010F040_FormClosing(ByVal sender As System.Object, _
                                       ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' FormClosing is reached from EndProc and from the Load failure path. In both cases it
        ' reports the result to the parent and then releases every field.
        log(clsSysMst.logLevel.logNML, "LSR010F040_FormClosing", "フォームクローズ START")

        Dim deBack As New DictionaryEntry()

        Try
            ' The parent is marked as closing this child before backForm hands it the result.
            pFrm.setCloseFlg()

            ' The entry pairs this form's Name with pReturnValue: OK from 検索へ or Shift+F12, CANCEL
            ' from 閉じる, F12 or a Load failure. It has the same Key/Value shape this class's own
            ' rcvData receives from its children.
            deBack = New DictionaryEntry(Me.Name, pReturnValue)

            'テンキー入力消去
            Me.Select()

            pFrm.backForm(False, pReturnValue, deBack)

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally

            'ArrayListのクリア
            If Not arXTM_ITEMLIST Is Nothing Then Call arXTM_ITEMLIST.Clear()
            If Not arXTM_SELECTLIST Is Nothing Then Call arXTM_SELECTLIST.Clear()

            'クラス破棄
            deBack = Nothing
            ' Everything is reset in Finally, so references are dropped even when notifying the
            ' parent failed.
            cliXTM_ITMSEL_LIST = Nothing
            cliXTM_GENDER = Nothing
            cliGridSort = Nothing
            cliCom = Nothing

            arXTM_ITEMLIST = Nothing
            arXTM_SELECTLIST = Nothing
            pFrm = Nothing

            fLSR010F050 = Nothing
            fXSP070F010 = Nothing
            fXSP040F010 = Nothing
            fXSP020F010 = Nothing
            pValueSearchNo = Nothing
            pShownValuePatientNo = Nothing
            pShowMode = Nothing
            pReturnValue = Nothing
            pLoadFlg = Nothing
            ' Unbinding detaches the grid from the copied DataTable that GridSet assigned.
            dgv001LSR010F040.DataSource = Nothing


        End Try
    End Sub

    ''' <summary>
    ''' ソートボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn006LSR000F020_Click(ByVal sender As System.Object _
                                        , ByVal e As System.EventArgs) Handles btn006LSR000F020.Click

        ' The sort screen gets this grid. Its chosen sort expression comes back through rcvData
        ' under CST_SHOW_XSP020F010 and is applied to the table's DefaultView there.
        log(clsSysMst.logLevel.logNML, "btn006LSR000F020_Click", "ソートボタンクリック START")

        Try

            Me.Cursor = Cursors.WaitCursor
            ' A previous instance is dropped before a new one is built. rcvData disposes the
            ' instance when the child screen returns.
            fXSP020F010 = Nothing

            '------------------------------------------------------------
            '   ソート画面
            '------------------------------------------------------------
            fXSP020F010 = New XSP.XSP020F010(dgv001LSR010F040 _
                                      , Nothing _
                                      )

            '------------------------------------------------------------
            '   ソート画面をナビゲートする
            '------------------------------------------------------------
            nextForm(fXSP020F010)

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' 表示項目割り当てボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn007LSR000F020_Click(ByVal sender As System.Object _
                                        , ByVal e As System.EventArgs) Handles btn007LSR000F020.Click

        ' The display-items screen gets the grid and the default column list from Load. When it
        ' returns, rcvData (key CST_SHOW_XSP040F010) only disposes it.
        log(clsSysMst.logLevel.logNML, "btn007LSR000F020_Click", "表示項目ボタンクリック START")

        Try

            Me.Cursor = Cursors.WaitCursor
            fXSP040F010 = Nothing

            '------------------------------------------------------------
            '   表示項目画面
            '------------------------------------------------------------
            fXSP040F010 = New XSP.XSP040F010(dgv001LSR010F040 _
                                      , arXTM_ITEMLIST _
                                      )

            '------------------------------------------------------------
            '   表示項目画面をナビゲートする
            '------------------------------------------------------------
            nextForm(fXSP040F010)

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' 全選択ボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn004LSR000F020_Click(ByVal sender As System.Object _
                                        , ByVal e As System.EventArgs) Handles btn004LSR000F020.Click

        ' Every row's SELECTED value becomes Checked through setGridCheck. Failures are reported
        ' rather than rethrown.
        log(clsSysMst.logLevel.logNML, "btn004LSR000F020_Click", "全選択ボタンクリック START")

        Try
            Call setGridCheck(XCM.clsConst.Enum_CheckBox_Flg.Checked)
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' 全解除ボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn005LSR000F020_Click(ByVal sender As System.Object _
                                        , ByVal e As System.EventArgs) Handles btn005LSR000F020.Click

        ' Every row's SELECTED value becomes Non_Checked, the counterpart of the select-all
        ' button.
        log(clsSysMst.logLevel.logNML, "btn005LSR000F020_Click", "全解除ボタンクリック START")

        Try
            Call setGridCheck(XCM.clsConst.Enum_CheckBox_Flg.Non_Checked)
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' 検索へボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn016LSR000F020_Click(ByVal sender As System.Object _
                                        , ByVal e As System.EventArgs) Handles btn016LSR000F020.Click

        ' Saves the column layout and closes with OK through EndProc. Shift+F12 takes the same
        ' path.
        log(clsSysMst.logLevel.logNML, "btn016LSR000F020_Click", "検索へボタンクリック START")

        Try
            Call EndProc(XCM.frmBase.Enum_FormReturn.OK)
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' 閉じるボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn015LSR000F020_Click(ByVal sender As System.Object _
                                        , ByVal e As System.EventArgs) Handles btn015LSR000F020.Click

        ' Saves the column layout and closes with CANCEL through EndProc. F12 takes the same path.
        log(clsSysMst.logLevel.logNML, "btn015LSR000F020_Click", "閉じるボタンクリック START")

        Try
            Call EndProc(XCM.frmBase.Enum_FormReturn.CANCEL)
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' 出力ボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn014LSR000F020_Click(ByVal sender As System.Object _
                                        , ByVal e As System.EventArgs) Handles btn014LSR000F020.Click

        ' Output needs at least one checked row. It then opens LSR010F050 with the grid and the
        ' default column list, and rcvData only disposes that screen when it returns.
        log(clsSysMst.logLevel.logNML, "btn014LSR000F020_Click", "出力ボタンクリック START")

        Try
            Me.Cursor = Cursors.WaitCursor

            '一覧にチェックがあるかを確認する
            If chkListCheck() = False Then
                'エラーメッセージ呼び出し（出力対象が選択されていない場合）
                showMsg("E0005")
                ' Leaving the method here still runs Finally, so the cursor returns to default
                ' after the message.
                Exit Sub
            End If

            ' Any earlier output screen reference is dropped before a new one is created.
            fLSR010F050 = Nothing

            '------------------------------------------------------------
            '   検索時確認画面
            '------------------------------------------------------------
            fLSR010F050 = New LSR010F050(dgv001LSR010F040, arXTM_ITEMLIST)

            '------------------------------------------------------------
            '   検索時確認画面をナビゲートする
            '------------------------------------------------------------
            nextForm(fLSR010F050)
        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#End Region

#Region "一覧イベント"
    ''' <summary>
    ''' グリッドセルクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv001LSR010F040_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv001LSR010F040.CellClick

        ' Clicks are ignored while loading. pLoadFlg drops to False only when Load completes
        ' without an exception.
        If pLoadFlg = True Then Exit Sub

        log(clsSysMst.logLevel.logNML, "dgv001LSR010F040_CellClick", "患者基本情報一覧クリック START")

        ' A column-header click reports RowIndex -1 and a row-header click reports ColumnIndex -1.
        ' Both are ignored here.
        If Not e.RowIndex > -1 OrElse Not e.ColumnIndex > -1 Then
            Exit Sub
        End If

        Try


            Me.Cursor = Cursors.WaitCursor

            ' A single click opens the patient screen only from the patient-number column.
            ' Double-click covers the other columns, so each column opens the screen through one
            ' gesture only.
            If dgv001LSR010F040.Columns(e.ColumnIndex).Name = CST_CLM_PATIENT_NO Then
                exeShownXSP070F010()
            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' chk項目のコミット
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv001LSR010F040_CellContentClick(ByVal sender As System.Object _
                                                  , ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv001LSR010F040.CellContentClick

        ' Without committing, the checkbox cell stays in edit mode until focus moves. SELECTED in
        ' the bound DataTable would then not yet reflect the click when chkListCheck or
        ' setGridCheck read it.
        log(clsSysMst.logLevel.logNML, "dgv001LSR010F040_CellContentClick", "チェックボックス編集 START")

        Try
            'データグリッドのラジオボタンとチェックボックスをクリックした時にすぐに変更を確定する
            If e.ColumnIndex = 0 Then
                ' The check is keyed on column index 0, not on CST_CLM_SELECTED, so it relies on
                ' the selection column being displayed first.
                dgv001LSR010F040.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 一覧ダブルクリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv001LSR010F040_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv001LSR010F040.CellDoubleClick

        ' The same loading guard as CellClick applies.
        If pLoadFlg = True Then Exit Sub

        log(clsSysMst.logLevel.logNML, "dgv001LSR010F040_CellDoubleClick", "患者基本情報一覧ダブルクリック START")

        ' Header cells give an index of -1 and are skipped, as in CellClick.
        If Not e.RowIndex > -1 OrElse Not e.ColumnIndex > -1 Then
            Exit Sub
        End If

        Try
            ' Double-clicks on the selection column do nothing. On the patient-number column they
            ' also do nothing, because the first click of the pair has already opened the patient
            ' screen through CellClick.
            Select Case dgv001LSR010F040.Columns(e.ColumnIndex).Name
                Case CST_CLM_SELECTED, CST_CLM_PATIENT_NO
                Case Else

                    exeShownXSP070F010()

            End Select

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub
    ''' <summary>
    ''' ヘッダークリックソート
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv001LSR010F040_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv001LSR010F040.ColumnHeaderMouseClick

        ' Header clicks sort by the single clicked column through clsGridSort rather than the
        ' grid's built-in sort.
        log(clsSysMst.logLevel.logNML, "dgv001LSR010F040_ColumnHeaderMouseClick", "ヘッダークリック START")
        Me.Cursor = Cursors.WaitCursor
        Dim arSortCol As ArrayList = Nothing

        Try

            arSortCol = New ArrayList()

            ' The selection column is not sortable. A negative index means the row-header corner
            ' was clicked.
            If e.ColumnIndex < 0 OrElse dgv001LSR010F040.Columns(e.ColumnIndex).Name = CST_CLM_SELECTED Then
                ' Exit Sub inside Try still runs Finally, which restores the cursor and releases
                ' the list.
                Exit Sub
            End If

            ' Clearing first makes the clicked column the only sort key; earlier keys are
            ' discarded.
            cliGridSort.Clear()

            ' After setBirthDayFormat, BIRTH_DT may hold era text: a prefix from getGengoHalf plus
            ' a two-digit era year that restarts in each era, so it does not sort by date.
            ' BIRTH_DT_WST keeps the query's yyyy/MM/dd text, where "1993/03/12" < "2001/01/05"
            ' matches date order.
            If dgv001LSR010F040.Columns(e.ColumnIndex).DataPropertyName = "BIRTH_DT" Then
                '生年月日である場合は、表示項目から一時項目へカラムヘッダーデータをセット
                arSortCol.Add(New DictionaryEntry("BIRTH_DT_WST", XSP.clsGridSort.Enum_SortType.NONE))
            Else
                ' Other columns sort on their own bound data property.
                arSortCol.Add(New DictionaryEntry(dgv001LSR010F040.Columns(e.ColumnIndex).DataPropertyName, XSP.clsGridSort.Enum_SortType.NONE))
            End If
            '一覧ソートクラス作成
            cliGridSort.Add(dgv001LSR010F040.Columns(e.ColumnIndex).Name, arSortCol)

            'DataGridViewSortが項目が数値の場合うまく動かない為暫定
            cliGridSort.SortRow(dgv001LSR010F040, dgv001LSR010F040.Columns(e.ColumnIndex).Name, e.ColumnIndex)

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            ' The temporary key list is emptied and released whether the sort succeeded or not.
            If Not arSortCol Is Nothing Then Call arSortCol.Clear()
            arSortCol = Nothing
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' グリッドのカレントセルが変わった時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv001LSR010F040_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv001LSR010F040.CurrentCellChanged

        ' This only chooses the log level: logNML when the grid can take focus, logDBG otherwise.
        If Not sender Is Nothing AndAlso TypeOf sender Is Control AndAlso CType(sender, Control).CanFocus Then
            log(clsSysMst.logLevel.logNML, "dgv001LSR010F040_CurrentCellChanged", "カレントセルが変更されるタイミング START")
        Else
            log(clsSysMst.logLevel.logDBG, "dgv001LSR010F040_CurrentCellChanged", "カレントセルが変更されるタイミング START")
        End If


        ' The row lookup below reads the current cell's bound row; the variable is cleared in
        ' Finally.
        Dim drv As DataRow = Nothing

        Try
            ' CurrentCell is Nothing while the grid is empty or being rebound (GridSet first sets
            ' DataSource to Nothing), so the lookup is skipped then.
            If Not dgv001LSR010F040.CurrentCell Is Nothing Then
                ' Each bound item is a DataRowView because the grid is bound to a DataTable.
                drv = CType(dgv001LSR010F040.Rows(dgv001LSR010F040.CurrentCell.RowIndex).DataBoundItem, System.Data.DataRowView).Row

            End If

        Catch ex As Exception
            Throw
        Finally
            drv = Nothing
        End Try

    End Sub

#End Region

#Region "内部関数"

    ''' <summary>
    ''' 一覧にチェックがあるかを確認する
    ''' </summary>
    ''' <returns>True:チェックあり、False:チェックなし</returns>
    ''' <remarks></remarks>
    Private Function chkListCheck() As Boolean

        ' The check reads the bound DataTable, not the grid cells. This is why CellContentClick
        ' commits checkbox edits immediately.
        log(clsSysMst.logLevel.logDBG, "chkListCheck", "一覧にチェックがあるか確認 START")

        'データ取得用
        Dim data() As DataRow = Nothing

        Try

            ' Before GridSet has bound any data, there is nothing to output.
            If dgv001LSR010F040.DataSource Is Nothing Then
                Return False
            End If

            ' The filter has the form SELECTED=<integer value of Checked>. This is the same
            ' integer that @CHK wrote into every row and that setGridCheck writes.
            data = CType(dgv001LSR010F040.DataSource, DataTable).Select("SELECTED=" & CInt(XCM.clsConst.Enum_CheckBox_Flg.Checked))

            If data.Length > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        Finally
            data = Nothing
        End Try


    End Function

    ''' <summary>
    ''' 明細一覧選択行患者番号と画面見出し行より患者名をセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setHedderLabel()
        ' Records the current row's patient number in pShownValuePatientNo and the screen mode in
        ' pShowMode. exeShownXSP070F010 reads both right after this call.
        log(clsSysMst.logLevel.logDBG, "setHedderLabel", "明細一覧 START")

        Dim strPatientNo As String = Nothing
        Dim strCurrentRow As String = Nothing
        Dim bm As BindingManagerBase = Nothing '明細一覧操作クラス
        Dim drv As DataRowView = Nothing
        Dim dr As DataRow = Nothing

        Try
            If Not dgv001LSR010F040 Is Nothing Then


                ' getCurrentRow gives -1 for an empty grid or no current row. Both fields are then
                ' left as they were.
                strCurrentRow = getCurrentRow(dgv001LSR010F040)
                If CDbl(strCurrentRow) = -1 Then
                    Exit Sub
                End If
                '明細一覧操作用クラスインスタンス化
                bm = dgv001LSR010F040.BindingContext(dgv001LSR010F040.DataSource, dgv001LSR010F040.DataMember)
                '現在選択されてる行をキャスト
                drv = CType(bm.Current(), DataRowView)
                '現在選択されてる行を取得
                dr = drv.Row()

                With dr
                    '患者番号をセット
                    strPatientNo = .Item("PATIENT_NO").ToString
                End With

                pShownValuePatientNo = strPatientNo

                ' With the refer radio button (参照へ) checked, the patient screen opens read-only;
                ' otherwise (登録へ) it opens in update mode.
                If rdo020LSR000F020.Checked Then
                    '患者参照の場合
                    pShowMode = XSP.XSP000F030.Enum_XSP000F030_ExeMode.Refer_Mode
                Else
                    '患者参照以外の場合
                    pShowMode = XSP.XSP000F030.Enum_XSP000F030_ExeMode._2_SELECT
                End If

            End If

        Catch ex As Exception
            Throw
        Finally
            bm = Nothing
            drv = Nothing
            dr = Nothing
            strPatientNo = Nothing
            strCurrentRow = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' カレント行取得
    ''' </summary>
    ''' <param name="dgv">データグリッド</param>
    ''' <returns>行インデックス</returns>
    ''' <remarks>データ0件の時-1</remarks>
    Private Function getCurrentRow(ByVal dgv As DataGridView) As Integer

        ' Returns the grid row index, which is display order and not DataTable order once the view
        ' is sorted.
        Try
            If dgv.Rows.Count = 0 OrElse dgv.CurrentRow Is Nothing Then
                Return -1
            Else
                Return dgv.CurrentRow.Index
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 患者情報参照画面表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub exeShownXSP070F010()

        ' Refreshes the patient number and mode from the current row, then opens XSP070F010. Its
        ' result arrives in rcvData under CST_SHOW_XSP070F010, where delete and update results
        ' adjust the grid.
        log(clsSysMst.logLevel.logDBG, "exeShownXSP070F010", "患者登録画面起動 START")
        Try
            Call setHedderLabel()

            fXSP070F010 = Nothing
            '-----------------------------------------------------------                
            '   患者情報登録画面 (修正/参照)
            '-----------------------------------------------------------
            fXSP070F010 = New XSP.XSP070F010(pShowMode, pShownValuePatientNo, Nothing, True)

            nextForm(fXSP070F010)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' すべて選択処理
    ''' </summary>
    ''' <param name="pCheck"></param>
    ''' <remarks></remarks>
    Private Sub setGridCheck(ByVal pCheck As XCM.clsConst.Enum_CheckBox_Flg)

        ' Writes pCheck into each row of the bound DataTable, then accepts the changes so the rows
        ' are not left as pending edits.
        log(clsSysMst.logLevel.logDBG, "setGridCheck", "選択状態セット START")

        Dim i As Integer

        Try
            ' With no DataSource bound, the cast yields Nothing and this access throws. The button
            ' handlers pass that exception to ErrorProc.
            For i = 0 To CType(dgv001LSR010F040.DataSource, DataTable).Rows.Count - 1

                '選択
                CType(dgv001LSR010F040.DataSource, DataTable).Rows(i).Item("SELECTED") = pCheck

            Next
            'データが変更された事を通知する
            CType(dgv001LSR010F040.DataSource, DataTable).AcceptChanges()

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 検索へ/閉じる 押下時処理
    ''' </summary>
    ''' <param name="pRetValue"></param>
    ''' <remarks>Enum_FormReturn.CONTINUE 検索へ、Enum_FormReturn.CANCEL  閉じる</remarks>
    Private Sub EndProc(ByVal pRetValue As XCM.frmBase.Enum_FormReturn)
        ' The column layout is saved and the form is closed. A failed save is reported but does
        ' not stop the close, because the close sits in the inner Finally.
        log(clsSysMst.logLevel.logDBG, "EndProc", "画面クローズ START")

        Try
            Try
                setSelectList()

            Catch ex As Exception
                ErrorProc(ex, True)
            Finally
                ' pReturnValue must be set before Close, because FormClosing reads it to build the
                ' DictionaryEntry sent to the parent.
                pReturnValue = pRetValue
                ' With auto-validation disabled, a control that fails validation cannot cancel the
                ' close.
                Me.AutoValidate = Windows.Forms.AutoValidate.Disable

                Me.Close()
            End Try
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 一覧にデータをセットする
    ''' </summary>
    ''' <returns>True:件数>0, False:件数=0</returns>
    ''' <remarks></remarks>
    ''' 
    Private Function GridSet() As Boolean

        ' Queries the patients of this user's search result and binds a copy of the rows to the
        ' grid. It then updates the count label and moves to the first row.
        log(clsSysMst.logLevel.logDBG, "GridSet", "一覧セット START")
        ' SuspendLayout is paired with ResumeLayout in Finally, so layout resumes even when the
        ' query throws.
        Me.SuspendLayout()
        Try

            ' Unbinding first clears the old rows, so nothing stale shows while the new query
            ' runs.
            dgv001LSR010F040.DataSource = Nothing

            Using datGrid As New DataTable

                Using cliDB As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                    With cliDB
                        ' The subquery lists each patient number once per user and search number;
                        ' GROUP BY drops repeats within one result. INNER JOIN keeps only patients
                        ' with a basic-info row. LEFT JOIN keeps patients whose gender code has no
                        ' name. Style 111 turns dates into yyyy/MM/dd text. Birth date is selected
                        ' twice: BIRTH_DT is for display and BIRTH_DT_WST is for sorting.
                        Call .setSQLDa(" SELECT @CHK AS SELECTED, A.PATIENT_NO," & _
                                      "B.PATIENT_KNM, B.PATIENT_NM,B.PREVIOUS1_KNM, B.PREVIOUS1_NM,B.PREVIOUS2_KNM,B.PREVIOUS2_NM, " & _
                                      "B.GENDER_CD, C.GENDER_NM, " & _
                                      "CONVERT(VARCHAR,B.BIRTH_DT,111) AS BIRTH_DT, " & _
                                      "CONVERT(VARCHAR,B.BIRTH_DT,111) AS BIRTH_DT_WST, " & _
                                      "CONVERT(VARCHAR,B.FIRSTHSPVST_DT,111) AS FIRSTHSPVST_DT, " & _
                                      "CONVERT(VARCHAR,B.LASTHSPVST_DT,111) AS LASTHSPVST_DT, " & _
                                      "CONVERT(VARCHAR,B.LASTLEFTHSP_DT,111) AS LASTLEFTHSP_DT, " & _
                                      "B.REMARKS" & _
                                      " FROM" & _
                                      " ( SELECT PATIENT_NO" & _
                                      " FROM LTT_RESULT_INFO" & _
                                      " WHERE USER_CD =@USER_CD" & _
                                      " AND SEARCH_NO =@SEARCH_NO" & _
                                      " GROUP BY PATIENT_NO" & _
                                      " ) AS A" & _
                                      " INNER JOIN XTI_BASICINFO AS B ON A.PATIENT_NO = B.PATIENT_NO" & _
                                      " LEFT JOIN XTM_GENDER AS C ON B.GENDER_CD = C.GENDER_CD" & _
                                      " ORDER BY A.PATIENT_NO", False)

                        'DB接続情報設定
                        Call .setParamDa("@USER_CD", XCM.clsDB.Enum_dbType.STRING)
                        ' Parameter types are declared before values are assigned below.
                        Call .setParamDa("@SEARCH_NO", XCM.clsDB.Enum_dbType.INTEGER)
                        'チェックステータス（チェック済）
                        Call .setParamDa("@CHK", XCM.clsDB.Enum_dbType.INTEGER)
                        Call .setValDa("@USER_CD", _userID)
                        Call .setValDa("@SEARCH_NO", pValueSearchNo)
                        ' Binding Checked to @CHK makes every loaded row start selected, so 出力
                        ' works without ticking rows by hand.
                        Call .setValDa("@CHK", CInt(XCM.clsConst.Enum_CheckBox_Flg.Checked), False)

                        'DB接続
                        Call .execQueryDa(datGrid)
                    End With

                    ' With no new-row placeholder, Rows.Count equals the data row count used for
                    ' the label and the first-cell selection.
                    dgv001LSR010F040.AllowUserToAddRows = False

                    'YYYY/MM/DD和暦1行表示
                    setBirthDayFormat(datGrid)

                    ' Copy gives the grid its own DataTable, which survives disposal of datGrid at
                    ' the end of the Using block. setGridCheck, chkListCheck and rcvData all work
                    ' on this copy through DataSource.
                    dgv001LSR010F040.DataSource = datGrid.Copy

                End Using
            End Using

            ' Zero is set separately because the "#,###" pattern formats 0 as an empty string. For
            ' example, 1234 rows show as "1,234".
            If dgv001LSR010F040.Rows.Count = 0 Then
                lbl017LSR000F020.Text = Count_Zero
            Else
                lbl017LSR000F020.Text = Format(dgv001LSR010F040.Rows.Count, "#,###")
            End If

            If dgv001LSR010F040.Rows.Count > 0 Then
                ' Putting the current cell and the scroll position on row 0 also moves the binding
                ' position that setHedderLabel reads.
                dgv001LSR010F040.CurrentCell = dgv001LSR010F040.Rows(0).Cells(0)
                dgv001LSR010F040.FirstDisplayedScrollingRowIndex = 0
                dgv001LSR010F040.Select()
            End If
            ' Rows are already bound at this point; the count is shown on the label.
            Return True
        Catch ex As Exception
            Throw
        Finally
            Me.ResumeLayout()
        End Try
    End Function

    ''' <summary>
    ''' 生年月日再表示(和暦変換）
    ''' </summary>
    ''' <param name="datData">対象Data(DataTable)</param>
    ''' <remarks></remarks>
    Private Sub setBirthDayFormat(ByVal datData As DataTable)

        ' Rewrites BIRTH_DT text in place, before the table is copied to the grid. BIRTH_DT_WST
        ' keeps the yyyy/MM/dd form for sorting.
        log(clsSysMst.logLevel.logDBG, "setBirthDayFormat", "生年月日の再設定 START")

        Dim env As String = Nothing
        Dim bldCalender As XSP.clsCalender = Nothing
        Dim jpCalendar As System.Globalization.JapaneseCalendar = Nothing
        Dim dtNow As Date = Now

        Try
            bldCalender = New XSP.clsCalender()
            jpCalendar = New System.Globalization.JapaneseCalendar()

            For Each dr As DataRow In datData.Rows
                ' Empty and DBNull birth dates are skipped and stay blank.
                If Not String.IsNullOrEmpty(dr("BIRTH_DT").ToString) Then
                    '生年月日を表示
                    If IsDate(dr("BIRTH_DT").ToString) Then

                        ' The setting is read inside the loop, once for each row that has a valid
                        ' date.
                        env = XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.DISPLAY_FORMAT_FLG)

                        ' The birth date is rewritten only when the DISPLAY_FORMAT_FLG setting equals the
                        ' JapaneseEra flag value. Otherwise it stays as the yyyy/mm/dd text from
                        ' the query.
                        If env = CStr(XCM.clsConst.Enum_LocalDate_Flg.JapaneseEra) Then

                            '和暦の場合
                            dr("BIRTH_DT") = bldCalender.getGengoHalf(CDate(dr("BIRTH_DT").ToString)) & jpCalendar.GetYear(CDate(dr("BIRTH_DT").ToString)).ToString("00") & "/" _
                                             & Format(CDate(dr("BIRTH_DT").ToString), "MM/dd")


                        End If
                    End If
                End If
            Next

            ' Accepting here leaves the rewritten values as the rows' original state, so no row is
            ' marked as modified.
            datData.AcceptChanges()

        Catch ex As Exception
            Throw
        Finally
            ' The calendar helper is disposed whether or not the loop completed.
            If Not bldCalender Is Nothing Then bldCalender.Dispose()
            bldCalender = Nothing
            jpCalendar = Nothing
            dtNow = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' レコードを削除する(一覧データに対して)
    ''' </summary>
    ''' <param name="pPatientNo">患者ID</param>
    ''' <param name="pMngitem">項目名</param>
    ''' <param name="pSerial">No1</param>
    ''' <param name="pLednSerial">No2</param>
    ''' <remarks></remarks>
    Private Sub setRecordDel(ByVal pPatientNo As String, _
                              Optional ByVal pMngitem As String = Nothing, _
                              Optional ByVal pSerial As Integer = 0, _
                              Optional ByVal pLednSerial As Integer = 0)

        ' Every row whose PATIENT_NO matches is marked as deleted. The rows were accepted in
        ' GridSet, so Delete only marks them and the For Each keeps going. rcvData's AcceptChanges
        ' then removes them from the table.
        log(clsSysMst.logLevel.logDBG, "setRecordDel", "一覧を削除 START")

        Try
            For Each dgr As DataRow In CType(dgv001LSR010F040.DataSource, DataTable).Rows
                If dgr("PATIENT_NO").ToString = pPatientNo Then
                    ' A patient number that matches several rows deletes each of them.
                    dgr.Delete()
                End If
            Next

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 指定レコードを更新する(一覧データに対して)
    ''' </summary>
    ''' <param name="pPatientNo">患者ID</param>
    ''' <param name="dDatPatient">更新用クラス</param>
    ''' <remarks></remarks>
    Private Sub setPatientUpd(ByVal pPatientNo As String,
                              ByVal dDatPatient As XCM.datXTI_BASICINFO_OneRec)

        ' Copies the fields of the freshly read record onto each row with the given patient
        ' number. Dates go through setDateObject: birth date without a format, and the visit and
        ' discharge dates as yyyy/MM/dd.
        log(clsSysMst.logLevel.logDBG, "setPatientUpd", "一覧の患者を更新 START")

        Dim XTM_GENDER_ONE As XSP.datXTM_GENDER_OneRec = Nothing
        Try
            For Each dgr As DataRow In CType(dgv001LSR010F040.DataSource, DataTable).Rows
                With dgr
                    If .Item("PATIENT_NO").ToString = pPatientNo Then

                        '氏名
                        .Item("PATIENT_NM") = dDatPatient.PATIENT_NM
                        '氏名フリガナ
                        .Item("PATIENT_KNM") = dDatPatient.PATIENT_KNM

                        '旧氏名
                        .Item("PREVIOUS1_NM") = dDatPatient.PREVIOUS1_NM
                        '旧氏名フリガナ
                        .Item("PREVIOUS1_KNM") = dDatPatient.PREVIOUS1_KNM
                        '旧氏名
                        .Item("PREVIOUS2_NM") = dDatPatient.PREVIOUS2_NM
                        '旧氏名フリガナ
                        .Item("PREVIOUS2_KNM") = dDatPatient.PREVIOUS2_KNM
                        '性別コード
                        .Item("GENDER_CD") = dDatPatient.GENDER_CD

                        '性別名称

                        XTM_GENDER_ONE = cliXTM_GENDER.getGenderOneRec(dDatPatient.GENDER_CD)
                        ' An unknown gender code leaves GENDER_NM as Nothing, just as the query's
                        ' LEFT JOIN would.
                        If Not XTM_GENDER_ONE Is Nothing Then
                            .Item("GENDER_NM") = XTM_GENDER_ONE.GENDER_NM
                        Else
                            .Item("GENDER_NM") = Nothing
                        End If

                        '生年月日
                        setDateObject(.Item("BIRTH_DT"), dDatPatient.BIRTH_DT)
                        '初回来院日
                        setDateObject(.Item("FIRSTHSPVST_DT"), dDatPatient.FIRSTHSPVST_DT, "yyyy/MM/dd")
                        '最終来院日
                        setDateObject(.Item("LASTHSPVST_DT"), dDatPatient.LASTHSPVST_DT, "yyyy/MM/dd")
                        '最終退院日
                        setDateObject(.Item("LASTLEFTHSP_DT"), dDatPatient.LASTLEFTHSP_DT, "yyyy/MM/dd")
                        'コメント
                        .Item("REMARKS") = dDatPatient.REMARKS

                    End If
                End With
            Next

        Catch ex As Exception
            Throw
        Finally
            XTM_GENDER_ONE = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 日付を設定(Object)
    ''' </summary>
    ''' <param name="pFrom">設定先</param>
    ''' <param name="pSetValue">設定元</param>
    ''' <remarks></remarks>
    Private Sub setDateObject(ByRef pFrom As Object, _
                              ByVal pSetValue As Object, _
                              Optional ByVal pFormat As String = Nothing)

        ' pFrom is ByRef. When a property such as a row's Item is passed, VB copies the assigned
        ' value back into that property after the call, which is how the row is updated.
        log(clsSysMst.logLevel.logDBG, "setDateObject", "日付を設定 START")

        Dim bldCalender As XSP.clsCalender = Nothing
        Dim jpCalendar As System.Globalization.JapaneseCalendar = Nothing

        Try

            bldCalender = New XSP.clsCalender()
            jpCalendar = New System.Globalization.JapaneseCalendar()

            ' A value that is not a date, or that equals Date.MinValue, clears the target instead
            ' of writing a date.
            If pSetValue.Equals(Nothing) = False AndAlso _
               IsDate(pSetValue) = True AndAlso _
               CDate(pSetValue).Equals(Date.MinValue) = False Then

                If String.IsNullOrEmpty(pFormat) = True Then
                    ' With no format, the era form is built: the getGengoHalf prefix, the era year
                    ' padded to two digits, then "/MM/dd". An era year of 5 with March 12 gives
                    ' prefix & "05/03/12".
                    pFrom = bldCalender.getGengoHalf(CDate(pSetValue)) & jpCalendar.GetYear(CDate(pSetValue)).ToString("00") & "/" _
                                           & Format(CDate(pSetValue), "MM/dd")
                Else
                    ' With "yyyy/MM/dd", for example, the result is "1993/03/12", the same text
                    ' shape the query produced with style 111.
                    pFrom = CDate(pSetValue).ToString(pFormat)
                End If


            Else
                pFrom = Nothing
            End If

        Catch ex As Exception
            Throw
        Finally
            If Not bldCalender Is Nothing Then bldCalender.Dispose()

            bldCalender = Nothing
            jpCalendar = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 一覧に指定の患者が存在するか確認する
    ''' </summary>
    ''' <param name="pPatientNo"></param>
    ''' <returns>True:存在する、False:存在しない</returns>
    ''' <remarks></remarks>
    Private Function chkFindRecord(ByVal pPatientNo As String) As Boolean
        ' Builds a filter of the form PATIENT_NO='value', with the value passed through
        ' cliCom.getDtItmValue first. It returns whether any row matches.
        Dim strSQL As String = Nothing

        log(clsSysMst.logLevel.logDBG, "chkFindRecord", "件数チェック START")

        'データ取得用
        Dim data() As DataRow = Nothing

        Try
            strSQL = "PATIENT_NO='" & cliCom.getDtItmValue(pPatientNo) & "'"

            data = CType(dgv001LSR010F040.DataSource, DataTable).Select(strSQL)

            ' Any number of matching rows, one or more, counts as found.
            If data.Length > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Throw
        Finally
            data = Nothing
            strSQL = Nothing
        End Try
    End Function


    ''' <summary>
    ''' 一覧の表示で必要な項目をsetする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setSelectList()

        ' Saves the grid's current column layout under this user, form and grid name. getDispClm
        ' in Load reads it back with the same keys the next time the screen opens.
        log(clsSysMst.logLevel.logDBG, "setSelectList", "一覧の患者を更新 START")

        Try
            'カラムを一覧にセット
            'ユーザ毎・フォーム毎セットする
            cliXTM_ITMSEL_LIST.exeUpdDispClm(_userID, Me.Name, dgv001LSR010F040.Name, dgv001LSR010F040, {CST_CLM_SELECTED, CST_CLM_PATIENT_NO})


        Catch ex As Exception
            Throw
        End Try
    End Sub


#End Region

#Region "オーバーライド"
    ''' <summary>
    ''' F12押下時　メニュー押下時と同じ動き
    ''' </summary>
    ''' <returns>True:処理継続,False:処理終了</returns>
    ''' <remarks></remarks>
    Public Overrides Function F12KeyProc() As Boolean
        ' F12 behaves like 閉じる and closes with CANCEL. It returns True once EndProc has run.
        log(clsSysMst.logLevel.logNML, "F12KeyProc", "F12キークリック START")
        Try
            EndProc(XCM.frmBase.Enum_FormReturn.CANCEL)
            Return True
        Catch ex As Exception
            ErrorProc(ex, True)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Shift+F12押下時　終了処理
    ''' </summary>
    ''' <returns>True:処理継続,False:処理終了</returns>
    ''' <remarks></remarks>
    Public Overrides Function ShiftF12KeyProc() As Boolean
        ' Shift+F12 behaves like 検索へ and closes with OK.
        log(clsSysMst.logLevel.logNML, "ShiftF12keyProc", "ShiftF12キークリック START")
        Try
            EndProc(XCM.frmBase.Enum_FormReturn.OK)
            Return True
        Catch ex As Exception
            ErrorProc(ex, True)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' 戻り処理　エントリーポイント
    ''' </summary>
    ''' <param name="ret">FormReturn 処理継続/終了</param>
    ''' <param name="de">DictionaryEntry Key:画面ID,Value:返り値</param>
    ''' <remarks>backFormで呼ばれる</remarks>
    Public Overrides Sub rcvData(ret As XCM.frmBase.Enum_FormReturn, de As System.Collections.DictionaryEntry)
        ' de.Key is the screen ID of the child that returned, and de.Value is its result. Each
        ' branch ends by disposing that child and clearing its field.
        Dim dataEditFlg As Boolean = False

        '-------------------------------------------------------------------
        'カーソルをビジー状態とする
        '-------------------------------------------------------------------
        Me.Cursor = Cursors.WaitCursor

        Try
            Select Case de.Key
                Case CST_SHOW_XSP070F010
                    ' Only a clsXSP000F030 result changes the grid. Any other value just leads to
                    ' disposal of the child below.
                    If TypeOf de.Value Is XSP.clsXSP000F030 Then
                        Using dEntry As XSP.clsXSP000F030 = CType(de.Value, XSP.clsXSP000F030)
                            Select Case dEntry.pExeMode
                                ' pExeMode is compared as text against the enum member's integer
                                ' value converted to a string.
                                Case CInt(XSP.XSP000F030.Enum_XSP000F030_ExeMode._3_DELETE).ToString
                                    ' Only a patient still listed in the grid is deleted. For
                                    ' anyone else, dataEditFlg stays False and the grid is left
                                    ' alone.
                                    If chkFindRecord(dEntry.pPatientNo) = True Then

                                        dataEditFlg = True

                                        '行を削除
                                        setRecordDel(dEntry.pPatientNo)

                                        ' If the deleted patient is the one last opened, the
                                        ' remembered patient number is cleared.
                                        If pShownValuePatientNo = dEntry.pPatientNo Then
                                            pShownValuePatientNo = Nothing
                                        End If

                                    End If
                                Case CInt(XSP.XSP000F030.Enum_XSP000F030_ExeMode._2_SELECT).ToString
                                    If chkFindRecord(dEntry.pPatientNo) = True Then

                                        dataEditFlg = True

                                        ' The record is re-read from the database, so the row
                                        ' shows what the patient screen saved.
                                        Using dBasicinfo As XCM.clsXTI_BASICINFO = New XCM.clsXTI_BASICINFO()
                                            '行を更新
                                            setPatientUpd(dEntry.pPatientNo, dBasicinfo.getPatientOneRec(dEntry.pPatientNo))
                                        End Using

                                        If pShownValuePatientNo = dEntry.pPatientNo Then
                                            pShownValuePatientNo = dEntry.pPatientNo
                                        End If

                                    End If
                            End Select
                        End Using
                    End If

                    ' AcceptChanges removes rows marked deleted and commits updated values. The
                    ' view then returns to row 0 and the count is refreshed.
                    If dataEditFlg Then

                        CType(dgv001LSR010F040.DataSource, DataTable).AcceptChanges()

                        If dgv001LSR010F040.Rows.Count > 0 Then
                            dgv001LSR010F040.CurrentCell = dgv001LSR010F040.Rows(0).Cells(0)
                            dgv001LSR010F040.FirstDisplayedScrollingRowIndex = 0
                        End If

                        ' "#,##0" formats 0 as "0" and 1234 as "1,234". This covers the case where
                        ' every listed patient was deleted.
                        lbl017LSR000F020.Text = Format(dgv001LSR010F040.Rows.Count, "#,##0")

                    End If

                    ' The patient screen is disposed whether or not any row changed.
                    If Not fXSP070F010 Is Nothing Then fXSP070F010.Dispose()
                    fXSP070F010 = Nothing

                Case CST_SHOW_LSR010F050

                    ' The output screen needs only disposal here; the grid is not changed.
                    If Not fLSR010F050 Is Nothing Then fLSR010F050.Dispose()
                    fLSR010F050 = Nothing
                Case CST_SHOW_XSP020F010
                    ' The sort screen's string result is applied as a DataView sort. BIRTH_DT is
                    ' swapped for BIRTH_DT_WST so dates sort by the yyyy/MM/dd text, for example
                    ' "BIRTH_DT DESC" becomes "BIRTH_DT_WST DESC".
                    If TypeOf de.Value Is String Then
                        If de.Value.ToString.IndexOf("BIRTH_DT") > -1 Then
                            de.Value = de.Value.ToString.Replace("BIRTH_DT", "BIRTH_DT_WST")
                        End If
                        ' The grid binds through the table's DefaultView, so setting its Sort
                        ' reorders the displayed rows.
                        CType(dgv001LSR010F040.DataSource, DataTable).DefaultView.Sort = CStr(de.Value)
                        If dgv001LSR010F040.Rows.Count > 0 Then
                            dgv001LSR010F040.CurrentCell = dgv001LSR010F040.Rows(0).Cells(0)
                            dgv001LSR010F040.FirstDisplayedScrollingRowIndex = 0
                        End If
                    End If
                    If Not fXSP020F010 Is Nothing Then fXSP020F010.Dispose()
                    fXSP020F010 = Nothing

                Case CST_SHOW_XSP040F010

                    ' The display-items screen needs only disposal here.
                    If Not fXSP040F010 Is Nothing Then fXSP040F010.Dispose()
                    fXSP040F010 = Nothing

            End Select
        Catch ex As Exception
            Throw
        Finally
            'カーソルの設定を元に戻す
            Me.Cursor = Cursors.Default
            ' The cursor is restored and the flag reset in Finally, even when a branch throws.
            dataEditFlg = False
        End Try

    End Sub

#End Region

End Class

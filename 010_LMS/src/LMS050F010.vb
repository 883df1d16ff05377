''' <summary>
''' 貸出目的マスタ（LTM_LENDAIM）の保守画面。一覧から選ぶか、コードを入力して読み込み、
''' コードで追加・更新・削除します。削除は目的別所在場所（LTM_LENDAIM_LCT）も併せて削除します。
''' </summary>
Public Class LMS050F010
#Region "変数定義"
    Private pFrm As XCM.frmBase                     'クラス Form
    Private cliGridStyle As XSP.clsGridStyle        'クラス グリッドの表示
    ''' <summary>
    ''' Holds the code box text as it stood when the box last got focus or a row was last loaded.
    ''' The Validated handler compares the box against it to decide whether the input fields must be
    ''' reloaded.
    ''' </summary>
    Private LendAim_tmp As String                   '確認用退避変数
#End Region

#Region "初期処理"

    ''' <summary>
    ''' Runs once when the form loads. The form that owns this screen is kept in pFrm so that
    ''' closing can hand control back to it. The grid is then filled from the database.
    ''' </summary>
    Private Sub LMS050F010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        '初期処理済みなので戻る
        If Me.IsDisposed = True Then
            ' A form that is already disposed has nothing left to set up, so the load stops here.
            Exit Sub
        End If

        log(XCM.clsSysMst.logLevel.logNML, "LMS050F010_Load", "貸出目的マスタ画面＿初期設定 Start")
        ' Any failure during setup is reported and the screen is cancelled, so a half-initialised
        ' screen is never left open.
        Try
            'Form初期設定
            pFrm = CType(Me.Owner, XCM.frmBase)

            cliGridStyle = New XSP.clsGridStyle
            ' The grid columns are defined on the form, not generated, because AutoGenerateColumns
            ' is False below. SelLTM_LENDAIM finds each field through a column's DataPropertyName,
            ' so every field it reads needs a column bound to that name.
            cliGridStyle.setGridHeight(dgv011LMS050F010)

            '貸出目的マスタ
            'データグリッドに列を自動的に取得しないように設定
            dgv011LMS050F010.AutoGenerateColumns = False
            'データグリッド表示
            dgv011LMS050F010.DataSource = getAllLendAim()

            '印刷制御_レポートテーブル
            pRepId = XSP.clsReportMastFunc.Enum_ReportId.LMS050R010

        Catch ex As Exception
            ErrorProc(ex, True)
            CancelProc()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' 閉じる時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LMS050F010_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing shows the previous form again through pFrm, which Load set from Owner.
        log(XCM.clsSysMst.logLevel.logNML, "LMS050F010_FormClosing", "貸出目的マスタ画面＿閉じる Start")

        Try
            'メモリ解放処理を設定
            setCloseFlg()

            '前画面を表示
            pFrm.backForm(False)

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            'クラスの開放
            pFrm = Nothing
            cliGridStyle = Nothing
            LendAim_tmp = Nothing

            'データグリッド破棄
            dgv011LMS050F010.DataSource = Nothing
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
        Try
            ' Saving by click and by F7 both go through UpdProc, so the checks and the refresh are
            ' the same either way.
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
        Try
            ' Deleting by click and by F5 both go through DelProc.
            Call DelProc()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' ダブルクリック時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv011LMS050F010_CellDoubleClick(ByVal sender As Object, _
                                        ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
                                        Handles dgv011LMS050F010.CellDoubleClick
        log(XCM.clsSysMst.logLevel.logNML, "dgv011LMS050F010_CellDoubleClick", "貸出目的データグリッドダブルクリック Start")
        Try
            'ヘッダー選択時は終了
            If Not (0 <= e.RowIndex AndAlso 0 <= e.ColumnIndex) Then
                Exit Sub
            End If

            '貸出目的を一覧から取得し、画面に表示する
            Call SelLTM_LENDAIM()

            '現在の入力内容を退避(入れ替わりフォーカス制御用)
            LendAim_tmp = txt002LMS050F010.Text
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 貸出目的コードフォーカス処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt002LMS050F010_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt002LMS050F010.GotFocus
        log(XCM.clsSysMst.logLevel.logNML, "txt002LMS050F010_GotFocus", "貸出目的コードフォーカス Start")
        Try
            ' The text is taken on entry to the box. Validated can then tell whether the user
            ' actually changed the code while the box had focus.
            LendAim_tmp = Me.txt002LMS050F010.Text
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>
    ''' 貸出目的コードフォーカスアウト処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt002LMS050F010_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt002LMS050F010.Validated
        log(XCM.clsSysMst.logLevel.logNML, "txt002LMS050F010_Validated", "貸出目的コード入力 Start")
        Try
            '現在のコードと違っていたら項目を設定する(連続して同一内容を入力した場合以外)
            If Globalization.CultureInfo.CurrentCulture.CompareInfo.Compare(LendAim_tmp, txt002LMS050F010.Text, _
                                                                            Globalization.CompareOptions.IgnoreCase Or Globalization.CompareOptions.IgnoreKanaType _
                                                                            Or Globalization.CompareOptions.IgnoreWidth) <> 0 Then
                '項目設定
                setInput()
                '一覧を選択
                selGridRecord(0, 0)
                '現在の入力内容を退避
                LendAim_tmp = Me.txt002LMS050F010.Text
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
        log(XCM.clsSysMst.logLevel.logNML, "UpdProc", "貸出目的追加・更新処理 Start")

        ' The steps run in a fixed order: check, write, reload the grid, select the saved row,
        ' clear the inputs. The saved row can only be found by selGridRecord while the code box
        ' still holds its code, so delInput must come after the selection.
        Try
            '----入力チェック----
            If ChkData() = True Then
                '---マスタ更新処理---
                Call UpdLTM_LENDAIM()

                'データグリッド表示
                dgv011LMS050F010.DataSource = getAllLendAim()
                '一覧を選択
                selGridRecord(0, 0)
                '入力項目クリア処理
                delInput()
                'フォーカス設定
                txt002LMS050F010.Select()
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
        log(XCM.clsSysMst.logLevel.logNML, "ChkData", "入力チェック Start")

        Try
            '画面上のコントロールをTabIndex順にValidated
            If Me.ValidateChildren = False Then
                Return False
            End If

            '貸出目的コード
            If String.IsNullOrEmpty(Me.txt002LMS050F010.Text) = True Then
                ' Errors are collected with addErrList and not returned at once. This way every
                ' empty required field is reported in one pass. Only the code gets the extra
                ' chkSjis character check.
                addErrList("E0001", txt002LMS050F010.Name, Me.lbl001LMS050F010.Text, Nothing)
            ElseIf XCM.clsMisc.chkSjis(txt002LMS050F010.Text) = False Then
                addErrList("E0021", txt002LMS050F010.Name, Me.lbl001LMS050F010.Text, New String() {"特殊文字", Nothing})
            End If

            '貸出目的
            If String.IsNullOrEmpty(Me.txt004LMS050F010.Text) = True Then
                addErrList("E0001", txt004LMS050F010.Name, Me.lbl003LMS050F010.Text, Nothing)
            End If

            '貸出目的略称
            If String.IsNullOrEmpty(Me.txt006LMS050F010.Text) = True Then
                addErrList("E0001", txt006LMS050F010.Name, Me.lbl005LMS050F010.Text, Nothing)
            End If

            ' The errors are shown through nextErrForm only when at least one was collected;
            ' otherwise the input is accepted.
            If getErrCount() > 0 Then
                '入力チェック エラー処理
                nextErrForm()
                Return False
            End If

            '正常終了
            Return True

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' LTM_LENDAIMの追加・更新
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdLTM_LENDAIM()
        log(XCM.clsSysMst.logLevel.logNML, "UpdLTM_LENDAIM", "貸出目的マスタ更新 Start")

        ' Receives the rows of the existence query. The only thing used from it is the count that
        ' execQuery returns.
        Dim aryList As New System.Collections.ArrayList     'Rec格納先

        Try
            Using cliDB As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                Try
                    '----SELECT分(DATA有無確認）----
                    cliDB.setSQL(sqlLMS050F010.sqlSel4Upd_PKey, False)
                    cliDB.setParam(sqlLMS050F010.prmLENDAIM_CD, XCM.clsDB.Enum_dbType.STRING)
                    cliDB.setVal(sqlLMS050F010.prmLENDAIM_CD, Me.txt002LMS050F010.Text)
                    Select Case cliDB.execQuery(GetType(datLMS050F010_Rec), aryList, True)
                        Case 0  'DATAがない場合
                            cliDB.setSQL(sqlLMS050F010.sqlIns, False)
                        Case 1  'DATAがある場合
                            cliDB.setSQL(sqlLMS050F010.sqlUpd, False)
                        Case Else
                            ' Any other count ends the method without writing anything and without
                            ' raising an error.
                            Exit Sub
                    End Select

                    ' The parameters are declared after the statement has been chosen. The code
                    ' parameter is declared again here for the INSERT or UPDATE statement.
                    cliDB.setParam(sqlLMS050F010.prmLENDAIM_CD, XCM.clsDB.Enum_dbType.STRING)
                    cliDB.setParam(sqlLMS050F010.prmLENDAIM_NM, XCM.clsDB.Enum_dbType.STRING)
                    cliDB.setParam(sqlLMS050F010.prmLENDAIM_RNM, XCM.clsDB.Enum_dbType.STRING)
                    cliDB.setParam(sqlLMS050F010.prmLENDDAYS, XCM.clsDB.Enum_dbType.NUMBER)
                    cliDB.setParam(sqlLMS050F010.prmDSPORDER, XCM.clsDB.Enum_dbType.NUMBER)
                    cliDB.setParam(sqlLMS050F010.prmLASTUPDUSER_CD, XCM.clsDB.Enum_dbType.STRING)
                    cliDB.setParam(sqlLMS050F010.prmLASTUPD_DT, XCM.clsDB.Enum_dbType.DATE)

                    '---パラメータ設定---
                    cliDB.setVal(sqlLMS050F010.prmLENDAIM_CD, Me.txt002LMS050F010.Text)
                    cliDB.setVal(sqlLMS050F010.prmLENDAIM_NM, Me.txt004LMS050F010.Text)
                    cliDB.setVal(sqlLMS050F010.prmLENDAIM_RNM, Me.txt006LMS050F010.Text)
                    ' CInt rounds half to even, so a DblValue of 7.5 is stored as 8 and 6.5 as 6.
                    ' The third argument passes whether the numeric box is empty, so an empty box
                    ' is not sent only as the CInt of its DblValue.
                    cliDB.setVal(sqlLMS050F010.prmLENDDAYS, CInt(Me.num008LMS050F010.DblValue), _
                                 String.IsNullOrEmpty(Me.num008LMS050F010.Text))
                    cliDB.setVal(sqlLMS050F010.prmDSPORDER, CInt(Me.num010LMS050F010.DblValue), _
                                 String.IsNullOrEmpty(Me.num010LMS050F010.Text))
                    cliDB.setVal(sqlLMS050F010.prmLASTUPDUSER_CD, XCM.clsSysMst.getLoginId())
                    ' The update time is the local clock of this client at the moment of saving.
                    cliDB.setVal(sqlLMS050F010.prmLASTUPD_DT, DateTime.Now)

                    '---INSERT、UPDATE実行---
                    cliDB.execNonQuery()

                Catch ex As Exception
                    ' A rollback is attempted only when the database object reports an open
                    ' transaction. The exception is then rethrown so the click handler can report
                    ' it.
                    If cliDB.statTran = True Then
                        'ロールバック
                        cliDB.ctlTran(XCM.clsDB.Enum_TranCtl.tranRollBack, False)
                    End If
                    Throw
                End Try
            End Using

        Catch ex As Exception
            Throw
        Finally
            aryList = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 削除処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DelProc()
        log(XCM.clsSysMst.logLevel.logNML, "DelProc", "貸出目的削除処理 Start")

        ' Holds the grid index of the row being deleted. It is captured before the grid is
        ' reloaded, so the selection can be placed near the removed row afterwards.
        Dim selectNo As Integer

        Try
            ' chkDataCount checks the grid's loaded DataTable, not the database. A code entered on
            ' screen must therefore be present in the currently shown list before it can be
            ' deleted.
            If chkDataCount() = True Then
                If confMsg("Q0005", MessageBoxDefaultButton.Button2, New String() {"削除", Nothing}) = MsgBoxResult.Yes Then
                    ' A second confirmation is asked because dependent location rows are removed
                    ' as well. Both dialogs default to the second button.
                    If confMsg("Q0001", MessageBoxDefaultButton.Button2, New String() {"関連する情報も併せて削除します。本当に", Nothing}) = MsgBoxResult.Yes Then
                        selectNo = getGridCount()

                        '貸出目的マスタ削除
                        Call DelLTM_LENDAIM()

                        'データグリッド表示
                        dgv011LMS050F010.DataSource = getAllLendAim()
                        '一覧を選択
                        selGridRecord(selectNo, 1)
                        '入力項目クリア処理
                        delInput()
                    End If
                End If
            Else
                ' In VB, comparing a String with Nothing treats Nothing as an empty string. A code
                ' that is typed but not in the list shows I0001, and an empty box shows E0005.
                If txt002LMS050F010.Text <> Nothing Then
                    'ｴﾗｰ：既に削除されています
                    showMsg("I0001", New String() {})
                Else
                    'ｴﾗｰ：処理対象がありません
                    showMsg("E0005", New String() {})
                End If
            End If

            'フォーカス設定
            txt002LMS050F010.Select()

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' LTM_LENDAIMの削除（目的別所在場所も削除）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DelLTM_LENDAIM()
        log(XCM.clsSysMst.logLevel.logNML, "DelLTM_LENDAIM", "貸出目的マスタ削除 Start")

        Using cliDB As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
            ' Both DELETE statements run in one transaction and are committed together. If either
            ' one fails, the rollback below leaves both tables as they were.
            Try
                'トランザクション開始
                cliDB.ctlTran(XCM.clsDB.Enum_TranCtl.tranStart, False)

                '----DELETE分----
                cliDB.setSQL(sqlLMS050F010.sqlDel, False)
                cliDB.setParam(sqlLMS050F010.prmLENDAIM_CD, XCM.clsDB.Enum_dbType.STRING)
                cliDB.setVal(sqlLMS050F010.prmLENDAIM_CD, Me.txt002LMS050F010.Text)
                cliDB.execNonQuery(False)

                '----目的別所在場所のDELETE分----
                cliDB.setSQL(sqlLMS050F010.sqlDel_Lendaim_Lct, False)
                cliDB.setParam(sqlLMS050F010.prmLENDAIM_CD, XCM.clsDB.Enum_dbType.STRING)
                cliDB.setVal(sqlLMS050F010.prmLENDAIM_CD, Me.txt002LMS050F010.Text)
                cliDB.execNonQuery(False)

                'コミット
                cliDB.ctlTran(XCM.clsDB.Enum_TranCtl.tranCom, False)

            Catch ex As Exception
                ' The rollback runs only while a transaction is open, and the exception is
                ' rethrown to DelProc's caller.
                If cliDB.statTran = True Then
                    'ロールバック
                    cliDB.ctlTran(XCM.clsDB.Enum_TranCtl.tranRollBack, False)
                End If
                Throw
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' 選択レコード表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelLTM_LENDAIM()
        log(XCM.clsSysMst.logLevel.logNML, "SelLTM_LENDAIM", "貸出目的マスタ表示 Start")

        Try
            '選択されていない場合
            If dgv011LMS050F010.CurrentCell Is Nothing OrElse dgv011LMS050F010.CurrentCell.ColumnIndex < 0 _
            OrElse dgv011LMS050F010.CurrentCell.RowIndex < 0 Then
                Exit Sub
            End If

            'カラム数繰り返し
            For Each eColumn As DataGridViewColumn In dgv011LMS050F010.Columns
                ' The row comes from CurrentRow, not from the clicked cell's event arguments. So
                ' the Enter key and a double click both read the row that has focus.
                Dim val As String = chkNULL(dgv011LMS050F010.Rows(dgv011LMS050F010.CurrentRow.Index).Cells(eColumn.Index).Value)
                ' Each grid column is matched by the field it is bound to, not by its position.
                ' Columns bound to other names are ignored, and a field with no bound column
                ' leaves its input unchanged.
                Select Case eColumn.DataPropertyName
                    Case sqlLMS050F010.itmLENDAIM_CD      '貸出目的コード
                        txt002LMS050F010.Text = val
                    Case sqlLMS050F010.itmLENDAIM_NM      '貸出目的
                        txt004LMS050F010.Text = val
                    Case sqlLMS050F010.itmLENDAIM_RNM     '略称
                        txt006LMS050F010.Text = val
                    Case sqlLMS050F010.itmLENDDAYS        '貸出日数
                        num008LMS050F010.Text = val
                    Case sqlLMS050F010.itmDSPORDER        '表示順
                        num010LMS050F010.Text = val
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
        ' Both DBNull from the database and Nothing become "". For example, an empty number of
        ' lending days shows as an empty box, not as the text of DBNull.
        If Convert.DBNull.Equals(pValue) OrElse pValue Is Nothing Then
            Return ""
        End If
        Return pValue.ToString()
    End Function
#End Region

#Region "取得処理"
    ''' <summary>
    ''' 貸出目的一覧
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getAllLendAim() As DataTable
        log(XCM.clsSysMst.logLevel.logNML, "getAllLendAim", "貸出目的一覧 Start")

        ' A new DataTable is built on every call. Assigning it to DataSource replaces the earlier
        ' list, and later lookups in setInput and chkDataCount search this snapshot.
        Dim retDt As New DataTable

        Using cliDB As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
            '貸出目的コード順(昇順)
            cliDB.setSQLDa(sqlLMS050F010.sqlSel_All, False)
            cliDB.execQueryDa(retDt)
        End Using

        Return retDt
    End Function

    ''' <summary>
    ''' 各入力項目のテキストを未入力にする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub delInput()
        log(XCM.clsSysMst.logLevel.logNML, "delInput", "各入力項目クリア処理 Start")

        ' Every input, including the two numeric boxes, is reset to an empty string.
        Me.txt002LMS050F010.Text = vbNullString
        Me.txt004LMS050F010.Text = vbNullString
        Me.txt006LMS050F010.Text = vbNullString
        Me.num008LMS050F010.Text = vbNullString
        Me.num010LMS050F010.Text = vbNullString
    End Sub

    ''' <summary>
    ''' 各入力項目へ値をセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setInput()
        log(XCM.clsSysMst.logLevel.logNML, "setInput", "各入力項目表示 Start")

        Dim row() As DataRow                        'データテーブル行

        Try
            If dgv011LMS050F010.DataSource IsNot Nothing Then
                'DataSource から貸出目的コードで検索
                row = CType(dgv011LMS050F010.DataSource, DataTable).Select( _
                    sqlLMS050F010.itmLENDAIM_CD & "='" & cliCom.getDtItmValue(txt002LMS050F010.Text) & "'")

                ' The fields are filled only for exactly one match, and only when the active
                ' control is not the save button. Clicking save fires this through the code box's
                ' Validated event first, and without this check the user's edits would be
                ' overwritten or cleared before UpdProc reads them.
                If row.Length = 1 And ActiveControl.Name <> btn006LMS000F010.Name Then '実行ボタンを押していない場合
                    '検索結果がある場合Valueセット
                    txt004LMS050F010.Text = row(0)(sqlLMS050F010.itmLENDAIM_NM).ToString()
                    txt006LMS050F010.Text = row(0)(sqlLMS050F010.itmLENDAIM_RNM).ToString()
                    num008LMS050F010.Text = row(0)(sqlLMS050F010.itmLENDDAYS).ToString()
                    num010LMS050F010.Text = row(0)(sqlLMS050F010.itmDSPORDER).ToString()
                Else
                    '検索結果がない場合クリア
                    txt004LMS050F010.Text = ""
                    txt006LMS050F010.Text = ""
                    num008LMS050F010.Text = ""
                    num010LMS050F010.Text = ""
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
        log(XCM.clsSysMst.logLevel.logNML, "chkDataCount", "データの有無チェック Start")

        ' With no DataSource, deletion is treated as having no target.
        If dgv011LMS050F010.DataSource Is Nothing Then
            Return False
        End If
        '貸出目的コードにて該当データ検索
        Return CType(dgv011LMS050F010.DataSource, DataTable).Select( _
            sqlLMS050F010.itmLENDAIM_CD & "='" & cliCom.getDtItmValue(txt002LMS050F010.Text) & "'").Length = 1
    End Function

    ''' <summary>
    ''' グリッドの選択レコード取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>一致する行が無い場合は0</remarks>
    Private Function getGridCount() As Integer
        log(XCM.clsSysMst.logLevel.logNML, "getGridCount", "グリッドの選択レコード取得 Start")
        ' The result stays 0 when no row matches, which is the same value as a match in the first
        ' row.
        Dim ret As Integer = 0

        ' The loop does not stop at a match. If several rows compare equal under the case-, kana-
        ' and width-insensitive rule, the last one is returned.
        For i As Integer = 0 To dgv011LMS050F010.RowCount - 1
            ' Cells(0) は貸出目的コードの列
            If Globalization.CultureInfo.CurrentCulture.CompareInfo.Compare(txt002LMS050F010.Text, _
                                                                            CStr(dgv011LMS050F010.Rows(i).Cells(0).Value), _
                                                                            Globalization.CompareOptions.IgnoreCase Or Globalization.CompareOptions.IgnoreKanaType _
                                                                            Or Globalization.CompareOptions.IgnoreWidth) = 0 Then
                ret = i
            End If
        Next

        Return ret
    End Function

    ''' <summary>
    ''' グリッドのレコード選択処理
    ''' </summary>
    ''' <param name="selectNo"></param>
    ''' <param name="Prc">0:検索　1:削除</param>
    ''' <remarks></remarks>
    Private Sub selGridRecord(ByVal selectNo As Integer, ByVal Prc As Integer)
        log(XCM.clsSysMst.logLevel.logNML, "selGridRecord", "グリッドのレコード選択処理 Start")

        Select Case Prc
            ' Search mode ignores the passed index and computes its own through getGridCount. A
            ' result of 0, whether it means row 0 or no match, falls to the ElseIf and selects row
            ' 0 when the grid has rows.
            Case 0
                'MODE:SEARCH
                selectNo = getGridCount()
                If selectNo <> 0 Then
                    dgv011LMS050F010.Rows(selectNo).Selected = True
                    dgv011LMS050F010.FirstDisplayedScrollingRowIndex = selectNo
                ElseIf dgv011LMS050F010.Rows.Count > 0 Then
                    dgv011LMS050F010.Rows(0).Selected = True
                    dgv011LMS050F010.FirstDisplayedScrollingRowIndex = 0
                End If

            Case 1
                'MODE:DELETE
                Select Case selectNo
                    ' Case 0 is tested first and selects no row, so an index of 0 is never
                    ' compared with RowCount. When the grid is now empty, RowCount is also 0, and
                    ' without this case Rows(-1) would be reached.
                    Case 0
                    ' The deleted row was the last one when its old index equals the new RowCount.
                    ' With 5 rows, deleting index 4 leaves RowCount 4, so row 3 is selected.
                    Case dgv011LMS050F010.RowCount  '削除したのが最後である場合
                        dgv011LMS050F010.Rows(dgv011LMS050F010.RowCount - 1).Selected = True
                        dgv011LMS050F010.FirstDisplayedScrollingRowIndex = dgv011LMS050F010.RowCount - 1
                    ' Otherwise the same index now points at the row that followed the deleted
                    ' one. With 5 rows, deleting index 2 leaves 4 rows, and row 2 is selected.
                    Case Is < dgv011LMS050F010.RowCount '行数内の場合
                        dgv011LMS050F010.Rows(selectNo).Selected = True
                        dgv011LMS050F010.FirstDisplayedScrollingRowIndex = selectNo
                    Case Else
                End Select
        End Select
    End Sub
#End Region

#Region "共通処理"
    ''' <summary>
    ''' Ｆ７キー押下処理
    ''' </summary>
    Public Overrides Function F7KeyProc() As Boolean
        log(XCM.clsSysMst.logLevel.logNML, "F7KeyProc", "Ｆ７キー押下 Start")
        ' The base handling runs first, then the save. True is returned whether or not the checks
        ' passed.
        MyBase.F7KeyProc()
        UpdProc()
        Return True
    End Function

    ''' <summary>
    ''' Ｆ５キー押下処理
    ''' </summary>
    Public Overrides Function F5KeyProc() As Boolean
        log(XCM.clsSysMst.logLevel.logNML, "F5KeyProc", "Ｆ５キー押下 Start")
        ' The base handling runs first, then the delete with its confirmations. True is always
        ' returned.
        MyBase.F5KeyProc()
        DelProc()
        Return True
    End Function

    ''' <summary>
    ''' ＥＮＴＥＲキー押下処理
    ''' </summary>
    ''' <remarks>一覧においてENTERキーを押すと選択行を入力欄に表示する</remarks>
    Public Overrides Function EnterProc() As Boolean
        log(XCM.clsSysMst.logLevel.logNML, "EnterProc", "ＥＮＴＥＲキーによるグリッド入力部反映 Start")

        ' Enter loads the current grid row into the inputs only while the grid has focus and a
        ' data row is current. Every other case goes to the base Enter handling.
        If ActiveControl IsNot Nothing AndAlso ActiveControl.Name = dgv011LMS050F010.Name _
           AndAlso dgv011LMS050F010.CurrentCell IsNot Nothing AndAlso dgv011LMS050F010.CurrentCell.RowIndex >= 0 Then
            Call SelLTM_LENDAIM()
            Return True
        End If
        Return MyBase.EnterProc()
    End Function
#End Region
End Class

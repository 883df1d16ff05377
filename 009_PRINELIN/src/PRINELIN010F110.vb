' Presents a sub-screen where the user picks which items of one management item are saved and
' which item, if any, is the start item, then stores that choice in LTI_MNGITEM_RETVALUE. The
' caller's OrderedDictionary of datLTI_MNGITEM_RETVALUE entries arrives through the constructor,
' and the Shown handler turns it into a DataTable shown in the grid and the start-item combo. On
' confirm, FuncEnd validates and asks the user, then exeUpdTbl copies the grid back into the
' dictionary through setValueOrd and replaces the stored rows in one transaction. Every close path
' ends in FormClosing, which passes the dictionary and a result code back to the owning frmBase:
' "1" after a commit, "2" for cancel, and "0" otherwise.
Imports XCM
Imports XSP
''' <summary>登録項目選択画面のSUBクラス</summary>
''' <remarks></remarks>
Public Class PRINELIN010F110
    Inherits PRINELIN000F010

#Region "変数"
    ''' <summary>
    ''' Owner form, taken in Load and used in FormClosing to report the result; it is cleared once
    ''' the form has closed.
    ''' </summary>
    Private mFrm As frmBase
#End Region

#Region "定数"
    ''' <summary>
    ''' Names of the grid columns, not DataTable columns; each column's DataPropertyName supplies
    ''' the matching DataTable column, so the constants work on the grid and on the table alike.
    ''' </summary>
    Private Const CST_CLM_SELECT As String = "c01010PRINELIN010F110"

#Region "グリッドの列定数"
    ''' <summary>
    ''' Holds OBJECT_NM; setValueOrd also uses this cell's text as the dictionary key.
    ''' </summary>
    Private Const CST_CLM_CLMCD As String = "c02010PRINELIN010F110"
    Private Const CST_CLM_CLMNM As String = "c03010PRINELIN010F110"
#End Region

#End Region

#Region "プロパティー"
    ''' <summary>前画面へ返す配列</summary>
    ''' <remarks></remarks>
    Private pValueOrd As System.Collections.Specialized.OrderedDictionary = Nothing
    ''' <summary>テーブル登録用：管理物</summary>
    ''' <remarks></remarks>
    Private pValueMngItem_CD As String = String.Empty
    ''' <summary>画面遷移用データ</summary>
    ''' <remarks>画面遷移用データ</remarks>
    Private pRetStrData As String = Nothing

    ''' <summary>
    ''' Start item's OBJECT_NM; it is empty when no start item is chosen.
    ''' </summary>
    Private pValueStartObject_Nm As String = String.Empty
    ''' <summary>
    ''' SCREEN_CD taken from the dictionary entries in setValueOrd and used as the key for both the
    ''' DELETE and the INSERTs.
    ''' </summary>
    Private pValueUpdScreenCd As String = String.Empty
    Private pbExclusive As Boolean = False
    ''' <summary>
    ''' Set only while the Shown handler fills the controls.
    ''' </summary>
    Private pbShown As Boolean = False
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' The dictionary is kept by reference, so changes made in setValueOrd are visible to the
    ''' caller even before FormClosing returns it.
    ''' </summary>
    Public Sub New(ByVal pOrd As System.Collections.Specialized.OrderedDictionary,
                   ByVal pMngItem_CD As String, _
                   ByVal pMngItem_NM As String)

        ' The base constructor and InitializeComponent must run first, because the label set below
        ' does not exist until then.
        MyBase.New()
        InitializeComponent()
        ' 前画面から渡された配列をセット
        pValueOrd = pOrd
        ' テーブル登録用情報をセット
        pValueMngItem_CD = pMngItem_CD
        ' テーブル登録用情報をセット
        lbl003PRINELIN010F110.Text = pMngItem_NM

    End Sub

#End Region

#Region "イベント"
    ''' <summary>
    ''' 画面ロード時
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub PRINELIN010F110_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        ' Load only prepares the layout; the data is filled in the Shown handler.
        log(clsSysMst.logLevel.logDBG, "PRINELIN010F110_Load", "画面ロード START")

        '画面配置クラス
        Dim clsGridStyle As clsGridStyle = Nothing

        Try
            '初期処理
            clsGridStyle = New clsGridStyle    '画面配置クラス

            ' The owner must be a frmBase; FormClosing calls setCloseFlg and backForm on this
            ' reference.
            mFrm = Me.Owner

            ' Sizes the grid's rows through the shared layout class, which is released in Finally.
            clsGridStyle.setGridHeight(dgv010PRINELIN010F110)

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            clsGridStyle = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 画面表示時
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub PRINELIN010F110_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' The grid and combo are filled here rather than in Load, so the owner and layout are
        ' already in place.
        log(clsSysMst.logLevel.logDBG, "PRINELIN010F110_Shown", "画面表示 START")

        Dim dtrEntry As DataRow = Nothing
        Dim dtrRow As DataRow = Nothing
        Dim dt As DataTable = Nothing
        Dim bStartObject As Boolean = False

        ' Layout is held until Finally; the early Exit Sub for a missing dictionary still reaches
        ' ResumeLayout and clears pbShown.
        Me.SuspendLayout()
        Try
            pbShown = True
            '1. 前画面から配列を受取り、取得
            If pValueOrd Is Nothing Then
                Exit Sub
            End If

            '2．グリッドにデータセット
            dt = setGrid()
            ' Cleared before the loop so that only an entry flagged now can set the start item.
            pValueStartObject_Nm = String.Empty
            For Each ordEntry As DictionaryEntry In pValueOrd
                Dim datMngItem_RetValue As datLTI_MNGITEM_RETVALUE = CType(ordEntry.Value, datLTI_MNGITEM_RETVALUE)
                dtrRow = dt.NewRow
                With dtrRow
                    ' The checkbox starts ticked only when SAVE_FLG is exactly "-1"; any other
                    ' text, including empty, leaves it unticked.
                    .Item(dgv010PRINELIN010F110.Columns(CST_CLM_SELECT).DataPropertyName) = IIf(datMngItem_RetValue.SAVE_FLG = (-1).ToString, clsConst.Enum_CheckBox_Flg.Checked, clsConst.Enum_CheckBox_Flg.Non_Checked)
                    .Item(dgv010PRINELIN010F110.Columns(CST_CLM_CLMCD).DataPropertyName) = datMngItem_RetValue.OBJECT_NM
                    .Item(dgv010PRINELIN010F110.Columns(CST_CLM_CLMNM).DataPropertyName) = datMngItem_RetValue.OBJECT_NM_TITLE
                End With
                dt.Rows.Add(dtrRow)
                ' If several entries carry START_FLG "1", the last one in dictionary order wins;
                ' with none, the name stays empty and the "no start item" radio button is used
                ' below.
                If datMngItem_RetValue.START_FLG = CStr(1) Then
                    pValueStartObject_Nm = datMngItem_RetValue.OBJECT_NM
                End If
            Next
            ' The grid and the combo each get their own copy, so ticking a checkbox never changes
            ' the combo's list; the original table is disposed in Finally.
            dgv010PRINELIN010F110.DataSource = dt.Copy
            ' Sets the current cell only when rows exist; an empty dictionary leaves the grid with
            ' no current cell.
            If dgv010PRINELIN010F110.Columns.Count > 0 AndAlso dgv010PRINELIN010F110.Rows.Count > 0 Then
                dgv010PRINELIN010F110.CurrentCell = dgv010PRINELIN010F110.Rows(0).Cells(0)
            End If

            cmb006PRINELIN010F110.DataSource = dt.Copy
            cmb006PRINELIN010F110.setDropDownWidth()
            ' An empty start name selects rdo005, disables the combo and shows its first entry; a
            ' stored name selects rdo011 and picks the matching OBJECT_NM as the combo value.
            If String.IsNullOrEmpty(pValueStartObject_Nm) Then
                rdo005PRINELIN010F110.Checked = True
                cmb006PRINELIN010F110.Enabled = False
                If cmb006PRINELIN010F110.Items.Count > 0 Then
                    cmb006PRINELIN010F110.SelectedIndex = 0
                End If
            Else
                rdo011PRINELIN010F110.Checked = True
                cmb006PRINELIN010F110.Enabled = True
                cmb006PRINELIN010F110.SelectedValue = pValueStartObject_Nm
            End If
            ' Focus goes to the radio-button group rather than the grid.
            grp012PRINELIN010F110.Focus()

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            dtrEntry = Nothing
            If dt IsNot Nothing Then
                dt.Dispose()
            End If
            Me.ResumeLayout()
            pbShown = False

        End Try



    End Sub

    ''' <summary>
    ''' 入力項目選択画面閉じる時
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    Private Sub PRINELIN010F110_FormClosing(ByVal sender As Object, _
                                            ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Runs for every close, whether it comes from the buttons, the function keys or the
        ' window's own close box.
        log(clsSysMst.logLevel.logDBG, "PRINELIN010F110_FormClosing", "画面クローズ START")

        Try

            'サブフォームクローズフラグをON
            mFrm.setCloseFlg()

            '前画面にデータを返す
            If String.IsNullOrEmpty(pRetStrData) Then
                ' A close that set no code, such as the close box or a failed update, reports "0".
                pRetStrData = CStr(0)
            End If
            ' Hands back the code together with the form name and the dictionary, which may
            ' already have been changed by setValueOrd.
            mFrm.backForm(False, _
                          pRetStrData, _
                          New DictionaryEntry(Me.Name, pValueOrd))

            ' Disposes the grid's own copy of the table, made in the Shown handler.
            If Not dgv010PRINELIN010F110.DataSource Is Nothing Then
                CType(dgv010PRINELIN010F110.DataSource, DataTable).Dispose()
            End If


        Catch ex As Exception
            ErrorProc(ex, True)

        Finally
            '変数解放
            pValueOrd = Nothing
            ' References are cleared even if the report to the owner fails, so the closed form
            ' keeps no hold on the caller's data.
            mFrm = Nothing
            dgv010PRINELIN010F110.DataSource = Nothing

        End Try

    End Sub
    ''' <summary>閉じるクリック時</summary>
    ''' <param name="sender">
    ''' <p>対象：btn007PRINELIN000F010</p>
    ''' <p>処理：フォームを閉じる</p>
    ''' </param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn007PRINELIN000F010_Click(sender As System.Object, _
                                       e As System.EventArgs) Handles btn007PRINELIN000F010.Click

        ' The close button is the cancel path: FuncEnd(True) sets code "2" and closes without
        ' saving.
        log(clsSysMst.logLevel.logDBG, "btn007PRINELIN000F010_Click", "終了ボタン START")


        Try
            ' Exceptions that FuncEnd rethrows end here and are reported by ErrorProc.
            FuncEnd(True)

        Catch ex As Exception
            'キャッチした例外をエラー処理に渡します
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>全選択クリック時</summary>
    ''' <param name="sender">
    ''' <p>対象：btn008PRINELIN010F110</p>
    ''' <p>処理：選択を全選択する</p>
    ''' </param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn001PRINELIN010F110_Click(sender As System.Object, _
                                       e As System.EventArgs) Handles btn008PRINELIN010F110.Click

        ' Selects every row; the change is written to the bound DataRows by setGridSelect.
        log(clsSysMst.logLevel.logDBG, "btn001PRINELIN010F110_Click", "全選択ボタン START")


        Try
            setGridSelect(True)

        Catch ex As Exception
            'キャッチした例外をエラー処理に渡します
            ErrorProc(ex, True)
        End Try
    End Sub
    ''' <summary>全解除クリック時</summary>
    ''' <param name="sender">
    ''' <p>対象：btn009PRINELIN010F110</p>
    ''' <p>処理：選択を全解除する</p>
    ''' </param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn002PRINELIN010F110_Click(sender As System.Object, _
                                       e As System.EventArgs) Handles btn009PRINELIN010F110.Click

        ' Clears every row's checkbox through the same path as the select-all button.
        log(clsSysMst.logLevel.logDBG, "btn002PRINELIN010F110_Click", "全解除ボタン START")


        Try
            setGridSelect(False)

        Catch ex As Exception
            'キャッチした例外をエラー処理に渡します
            ErrorProc(ex, True)
        End Try
    End Sub

    ''' <summary>確定ボタンクリック時</summary>
    ''' <param name="sender">
    ''' <p>対象：btn006PRINELIN000F010</p>
    ''' <p>処理：保持項目を更新し、フォームを閉じる</p>
    ''' </param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn006PRINELIN000F010_Click(sender As System.Object, _
                                       e As System.EventArgs) Handles btn006PRINELIN000F010.Click

        ' Confirm path: it validates and asks the user, and only a Yes answer saves and closes.
        log(clsSysMst.logLevel.logDBG, "btn006PRINELIN000F010_Click", "確定ボタンクリック START")

        Try
            FuncEnd(False)
        Catch ex As Exception
            'キャッチした例外をエラー処理に渡します
            ErrorProc(ex, True)

        End Try
    End Sub
    ''' <summary>
    ''' 選択行の出力項目列クリック時
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv010PRINELIN010F110_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv010PRINELIN010F110.CellContentClick

        ' A DataGridView checkbox normally keeps its new value in edit mode until the cell loses
        ' focus, so committing on the click makes the bound row reflect the tick at once.
        log(clsSysMst.logLevel.logDBG, "dgv010PRINELIN010F110_CellContentClick", "チェックボックスクリック START")

        Try

            ' Only the selection column commits; clicks on the other columns are ignored.
            If dgv010PRINELIN010F110.Columns(e.ColumnIndex).Name = CST_CLM_SELECT Then
                dgv010PRINELIN010F110.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)
            End If

        Catch ex As Exception
            'キャッチした例外をエラー処理に渡します
            ErrorProc(ex, True)
        End Try

    End Sub
    ''' <summary>
    ''' 患者番号の次に移動するコントロールの設定Chenge時
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdo011PRINELIN010F110_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdo011PRINELIN010F110.CheckedChanged

        ' Both branches log the same text.
        If Not pbShown Then

            log(clsSysMst.logLevel.logDBG, "rdo011PRINELIN010F110_CheckedChanged", "患者番号の次に移動するコントロールの設定 START")
        Else
            log(clsSysMst.logLevel.logDBG, "rdo011PRINELIN010F110_CheckedChanged", "患者番号の次に移動するコントロールの設定 START")
        End If

        Try
            ' The combo is usable only when a start item is to be chosen; SelectNextControl then
            ' moves focus forward, with wrap-around, to the tab stop after the combo.
            If rdo011PRINELIN010F110.Checked Then
                cmb006PRINELIN010F110.Enabled = True
                SelectNextControl(cmb006PRINELIN010F110, True, True, True, True)
            Else
                cmb006PRINELIN010F110.Enabled = False
            End If

        Catch ex As Exception
            'キャッチした例外をエラー処理に渡します
            ErrorProc(ex, True)
        End Try


    End Sub
#End Region

#Region "メソッド"

    ''' <summary>
    ''' 行を追加するデータテーブルを定義
    ''' </summary>
    ''' <remarks></remarks>
    Private Function setGrid() As DataTable

        ' Builds only the empty structure: an Integer selection column and two String columns,
        ' named after the grid columns' DataPropertyName.
        log(clsSysMst.logLevel.logDBG, "setGrid", "グリッド用のデータテーブル作成 START")

        Dim dt As DataTable = Nothing

        Try

            dt = New DataTable

            '列追加
            With dt
                ' The Integer type lets the checkbox enum be stored, and setValueOrd compares its
                ' text with "-1".
                .Columns.Add(dgv010PRINELIN010F110.Columns(CST_CLM_SELECT).DataPropertyName, GetType(Integer))
                .Columns.Add(dgv010PRINELIN010F110.Columns(CST_CLM_CLMCD).DataPropertyName, GetType(String))
                .Columns.Add(dgv010PRINELIN010F110.Columns(CST_CLM_CLMNM).DataPropertyName, GetType(String))
            End With

            Return dt

        Catch ex As Exception
            Throw

        End Try

    End Function

    ''' <summary>
    ''' 終了処理
    ''' </summary>
    ''' <param name="pEndFlg"></param>
    ''' <remarks></remarks>
    Private Sub FuncEnd(pEndFlg As Boolean)

        ' pEndFlg True means cancel; False means confirm, which may leave the form open.
        log(clsSysMst.logLevel.logDBG, "FuncEnd", "終了処理 START")

        Try

            ' Clears any earlier code, so a confirm that fails before a commit closes with "0".
            pRetStrData = String.Empty

            If pEndFlg Then
                pRetStrData = CStr(2)
                EndProc()
                Exit Sub
            End If

            ' With no table bound or no rows, there is nothing to save, so the form simply closes
            ' with "0".
            If dgv010PRINELIN010F110.DataSource Is Nothing Then
                EndProc()
                Exit Sub
            End If

            If dgv010PRINELIN010F110.Rows.Count < 1 Then
                EndProc()
                Exit Sub
            End If

            ' If validation fails, the form stays open with the error shown; a No or any other
            ' answer to the question also leaves it open without saving.
            If chkData() Then
                Dim result As Object = confMsg("Q0005", New String() {"保持項目を更新", Nothing})
                If result = MsgBoxResult.Yes Then
                    ' exeUpdTbl sets "1" only on commit; a rolled-back update still reaches
                    ' EndProc and reports "0", while an exception skips EndProc and keeps the form
                    ' open.
                    exeUpdTbl()
                    EndProc()
                ElseIf result = MsgBoxResult.No Then
                    Exit Sub
                Else
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            Throw
        End Try

    End Sub

#Region "  入力チェック  "
    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <returns>入力チェック結果（True：エラーなし　False：エラーあり）</returns>
    ''' <remarks></remarks>
    Private Function chkData() As Boolean

        ' Errors are collected through addErrList and counted by getErrCount, both inherited.
        log(clsSysMst.logLevel.logDBG, "chkData", "入力チェック")

        Try

            ' The combo is required only when rdo011 is selected; for example, rdo011 with empty
            ' combo text adds E0001 against the combo, using the lbl004 caption.
            If rdo011PRINELIN010F110.Checked AndAlso String.IsNullOrEmpty(cmb006PRINELIN010F110.Text) Then      '必須チェック
                addErrList("E0001",
                           cmb006PRINELIN010F110.Name,
                           lbl004PRINELIN010F110.Text,
                           New String() {})
            End If

            '入力エラーがある場合、メッセージを表示し内容によっては整合性エラー発生項目にフォーカスを移す
            If getErrCount() > 0 Then
                ' nextErrForm shows the collected errors and may move focus to the first field in
                ' error.
                nextErrForm()
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

#Region "  初期表示入力項目情報セット  "
    ''' <summary>
    ''' 入力項目情報の再設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setValueOrd()

        ' Writes the grid's selection and the chosen start item back into the dictionary entries
        ' before they are stored.
        log(clsSysMst.logLevel.logDBG, "setValueOrd", "入力項目情報の再設定 START")

        Try
            ' With rdo005 selected, no row can match the start name, so every START_FLG becomes
            ' "0" unless a row has an empty OBJECT_NM.
            If rdo005PRINELIN010F110.Checked Then
                pValueStartObject_Nm = String.Empty
            Else
                ' Here the name is the combo's selected value, OBJECT_NM, and it is compared
                ' with the key column below, as the Shown handler stores OBJECT_NM too.
                pValueStartObject_Nm = Convert.ToString(cmb006PRINELIN010F110.SelectedValue)
            End If
            ' Rows whose OBJECT_NM is not a key in the dictionary are skipped.
            For Each dgvDetailRow As DataGridViewRow In dgv010PRINELIN010F110.Rows
                If pValueOrd.Contains(dgvDetailRow.Cells(CST_CLM_CLMCD).Value.ToString) Then
                    Dim datMngItem_RetValue As datLTI_MNGITEM_RETVALUE = pValueOrd(dgvDetailRow.Cells(CST_CLM_CLMCD).Value.ToString)
                    With datMngItem_RetValue
                        ' Taken from each matched entry, so the SCREEN_CD of the last matched row
                        ' is the one used by exeUpdTbl; if no row matches, it stays empty.
                        pValueUpdScreenCd = .SCREEN_CD
                        ' A cell whose value reads "-1" saves "-1"; anything else saves "0".
                        .SAVE_FLG = IIf(dgvDetailRow.Cells(CST_CLM_SELECT).Value.ToString = (-1).ToString, (-1).ToString, 0.ToString)
                        ' Exactly the row whose OBJECT_NM equals the chosen name gets "1"; for
                        ' example, choosing "B" among rows A, B and C gives 0, 1 and 0.
                        .START_FLG = IIf(dgvDetailRow.Cells(CST_CLM_CLMCD).Value.ToString = pValueStartObject_Nm, CStr(1), CStr(0))
                    End With
                    ' The entry is stored back, so the change holds whether the entry type is a
                    ' value type or a reference type.
                    pValueOrd(dgvDetailRow.Cells(CST_CLM_CLMCD).Value.ToString) = datMngItem_RetValue
                End If
            Next

        Catch ex As Exception
            Throw
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' 選択項目情報の更新処理（入力内容を反映する処理）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub exeUpdTbl()

        ' The stored rows for this user, screen and management item are replaced wholesale: one
        ' delete, then one insert per dictionary entry, all in a single transaction.
        log(clsSysMst.logLevel.logDBG, "exeUpdTbl", "保持項目選択の更新 START")

        Dim intResult As Integer
        Dim bError As Boolean
        Dim datMngItem_RetValue As datLTI_MNGITEM_RETVALUE

        Try
            ' Must run first, because it fills the entries and pValueUpdScreenCd that the
            ' statements below use.
            setValueOrd()

            bError = False

            'DBオープン
            Using db As New clsDB(clsSysMst.ctlConfigData, False)
                With db
                    ' Opens the transaction that is either committed or rolled back at the end of
                    ' the Using block.
                    .ctlTran(clsDB.Enum_TranCtl.tranStart, False)

                    '删除LTI_MNGITEM_RETVALUE  
                    .setSQL("DELETE FROM LTI_MNGITEM_RETVALUE WHERE USER_CD=@USER_CD AND SCREEN_CD=@SCREEN_CD AND MNGITEM_CD=@MNGITEM_CD", False)
                    .setParam("@USER_CD", clsDB.Enum_dbType.STRING)
                    .setVal("@USER_CD", _userID)
                    .setParam("@SCREEN_CD", clsDB.Enum_dbType.STRING)
                    .setVal("@SCREEN_CD", pValueUpdScreenCd)
                    .setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                    .setVal("@MNGITEM_CD", pValueMngItem_CD)

                    ' Any non-negative count is accepted, because the delete may find no rows at
                    ' all.
                    intResult = .execNonQuery(False)

                    ' A negative result skips every insert and forces a rollback.
                    If intResult >= 0 Then

                        '挿入                
                        For Each ordEntry As DictionaryEntry In pValueOrd
                            datMngItem_RetValue = CType(ordEntry.Value, datLTI_MNGITEM_RETVALUE)

                            .setSQL("INSERT INTO LTI_MNGITEM_RETVALUE (USER_CD ,SCREEN_CD ,MNGITEM_CD ,OBJECT_NM ,SAVE_FLG ,START_FLG ,LASTUPDUSER_CD ,LASTUPD_DT) VALUES (@USER_CD ,@SCREEN_CD ,@MNGITEM_CD ,@OBJECT_NM ,@SAVE_FLG ,@START_FLG ,@LASTUPDUSER_CD ,@LASTUPD_DT)", False)
                            .setParam("@USER_CD", clsDB.Enum_dbType.STRING)
                            .setVal("@USER_CD", _userID)
                            .setParam("@SCREEN_CD", clsDB.Enum_dbType.STRING)
                            .setVal("@SCREEN_CD", pValueUpdScreenCd)
                            .setParam("@MNGITEM_CD", clsDB.Enum_dbType.STRING)
                            .setVal("@MNGITEM_CD", pValueMngItem_CD)
                            .setParam("@OBJECT_NM", clsDB.Enum_dbType.STRING)
                            .setVal("@OBJECT_NM", datMngItem_RetValue.OBJECT_NM)
                            .setParam("@SAVE_FLG", clsDB.Enum_dbType.INTEGER)
                            .setVal("@SAVE_FLG", datMngItem_RetValue.SAVE_FLG)
                            .setParam("@START_FLG", clsDB.Enum_dbType.STRING)
                            .setVal("@START_FLG", datMngItem_RetValue.START_FLG)
                            .setParam("@LASTUPDUSER_CD", clsDB.Enum_dbType.STRING)
                            .setVal("@LASTUPDUSER_CD", _userID)
                            .setParam("@LASTUPD_DT", clsDB.Enum_dbType.DATE)
                            .setVal("@LASTUPD_DT", Now)


                            intResult = .execNonQuery(False)
                            ' Each insert must affect exactly one row; the first that does not
                            ' stops the loop and forces a rollback.
                            If intResult <> 1 Then
                                bError = True
                                Exit For
                            End If
                        Next
                    Else
                        bError = True
                    End If

                End With

                If bError Then
                    '更新でエラーの場合処理を中止し、ロールバックをかけ処理終了
                    db.ctlTran(clsDB.Enum_TranCtl.tranRollBack, False)
                Else
                    ' Only a commit sets code "1"; a rollback leaves the code empty, so the form
                    ' reports "0" when it closes.
                    db.ctlTran(clsDB.Enum_TranCtl.tranCom, False)
                    pRetStrData = CStr(1)
                End If

            End Using

        Catch ex As Exception
            Throw

        End Try

    End Sub
    ''' <summary>
    ''' 終了処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EndProc()

        log(clsSysMst.logLevel.logDBG, "EndProc", "終了処理 START")

        Try
            ' Turns off validation so that Close is not held up by a control failing validation.
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            Me.Close()
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Ticks or clears every row by writing to the bound DataRow behind it, so the grid redraws
    ''' from the table; this needs a DataTable bound by the Shown handler.
    ''' </summary>
    Private Sub setGridSelect(pSelected As Boolean)

        log(clsSysMst.logLevel.logDBG, "setGridSelect", "項目選択 START")

        Dim dtrGridRow As DataRow = Nothing

        Try
            For Each dgvRow As DataGridViewRow In dgv010PRINELIN010F110.Rows
                dtrGridRow = CType(dgvRow.DataBoundItem, DataRowView).Row
                dtrGridRow.Item(dgv010PRINELIN010F110.Columns(CST_CLM_SELECT).DataPropertyName) = IIf(pSelected, clsConst.Enum_CheckBox_Flg.Checked, clsConst.Enum_CheckBox_Flg.Non_Checked)
            Next
            ' Moves focus back to the grid after a button click.
            dgv010PRINELIN010F110.Select()

        Catch ex As Exception
            Throw
        End Try

    End Sub

#End Region

#Region "  クリック処理関連  "
    ''' <summary>[F7]キー押下時処理</summary>
    ''' <remarks></remarks>
    Public Overrides Function F7KeyProc() As Boolean

        ' F7 acts like the confirm button, then the base handling runs and supplies the return
        ' value.
        log(clsSysMst.logLevel.logDBG, "F7KeyProc", "F7キークリック START")

        Try
            FuncEnd(False)
            Return MyBase.F7KeyProc()
        Catch ex As Exception
            Throw
        End Try

    End Function
    ''' <summary>
    ''' 'F12キークリック時の処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Function F12KeyProc() As Boolean

        ' F12 acts like the close button: cancel with code "2"; errors are reported here instead
        ' of being rethrown.
        log(clsSysMst.logLevel.logDBG, "F12KeyProc", "F12キークリック START")

        Try
            FuncEnd(True)
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Function
#End Region


End Class

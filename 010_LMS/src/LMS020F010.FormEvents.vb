' Edits management-item master records on a form that sits over an owner form and returns control
' to it when closed. On load it binds two matrix-setting combo boxes and a fixed-code combo box to
' constant lists, fills the grid from getAllMngItem, and sets the report ID. A record reaches the
' input fields in two ways: through SelLTM_MNGITEM on a grid double-click, or through setInput
' when the code box loses focus with a changed value. MngItem_tmp holds the code last seen, and
' Div1_Nm_tmp and Div2_Nm_tmp hold the two matrix titles that ChkData compares against. Saving
' runs ChkData and calls UpdLTM_MNGITEM only when no errors were collected; it then rebinds the
' grid, clears the inputs and reapplies the row colours.
Partial Public Class LMS020F010
    Inherits LMS000F010

#Region "定数"

#End Region

#Region "変数"

#End Region

#Region "イベント"
    ''' <summary>
    ''' 【初期処理】
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LMS020F010_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        '処理の高速化対応
        If IsDisposed Then Exit Sub

        log(XCM.clsSysMst.logLevel.logNML, "LMS020F010_Load", "管理物マスタ画面＿初期設定 Start")

        ' Any failure during setup is reported through ErrorProc, and then CancelProc is called,
        ' so the form is not left half-initialised with no notice.
        Try
            '前画面
            pFrm = Me.Owner

            'グリッドのスタイル設定（ページング）
            cliGridStyle = New XSP.clsGridStyle
            ' The grid style object is kept in cliGridStyle for the form's lifetime and released
            ' in FormClosing.
            cliGridStyle.setGridHeight(dgv101LMS020F010)

            'コンボボックス
            'マトリックス設定・項目名
            With cmb102LMS020F010
                ' Both matrix combo boxes bind to the same getDivType list. The code column is
                ' both the shown text and the stored value, and DIVTYPE_NM is an extra display
                ' column. Text is set to Nothing after binding so that neither box starts with a
                ' choice shown.
                .DisplayMember = "DIVTYPE_CD"
                .DisplayMemberEx = "DIVTYPE_NM"
                .ValueMember = "DIVTYPE_CD"
                .DataSource = XCM.clsConst.getDivType
                .Text = Nothing
                .setDropDownWidth()
            End With
            'マトリックス設定・項目名
            With cmb104LMS020F010
                .DisplayMember = "DIVTYPE_CD"
                .DisplayMemberEx = "DIVTYPE_NM"
                .ValueMember = "DIVTYPE_CD"
                .DataSource = XCM.clsConst.getDivType
                .Text = Nothing
                .setDropDownWidth()
            End With

            'コンボボックス
            '固定管理物
            With cmb099LMS020F010
                ' Unlike the matrix combos, this box does not clear its Text after binding, so
                ' whatever entry the binding selects stays shown. ChkData later tests that Text
                ' against "1".
                .DisplayMember = "FIXED_CD"
                .ValueMember = "FIXED_CD"
                .DataSource = XCM.clsConst.getMngItemFix1
                .setDropDownWidth()
            End With


            ' Only designer-defined columns appear because auto-generation is off. Freezing
            ' Columns(2) below therefore relies on the designer defining at least three columns.
            dgv101LMS020F010.AutoGenerateColumns = False 'DataGridViewの列を自動生成しない
            dgv101LMS020F010.DataSource = getAllMngItem() '管理物一覧データグリッドにデータを結びつける


            ' The colour label starts at the system control colour, and the colour dialog opens on
            ' whatever colour the label currently has.
            lbl094LMS020F010.BackColor = SystemColors.Control

            'グリッド列の固定
            dgv101LMS020F010.Columns(2).Frozen = True

            'グリッドの背景色の設定
            ColorSet()


            ' Both title snapshots start empty, so ChkTitleUpd raises nothing until a code has
            ' been entered and validated, which is when the Validated handler fills them.
            Div1_Nm_tmp = String.Empty
            Div2_Nm_tmp = String.Empty

            'レポートIDを設定する
            pRepId = XSP.clsReportMastFunc.Enum_ReportId.管理物マスタ

        Catch ex As Exception
            ' CancelProc runs only after ErrorProc has reported the exception.
            ErrorProc(ex, True)
            CancelProc()
        End Try
    End Sub
    ''' <summary>
    ''' 【閉じる動作】
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LMS020F010_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) _
        Handles Me.FormClosing

        log(XCM.clsSysMst.logLevel.logNML, "LMS020F010_FormClosing", "管理物マスタ画面＿閉じる Start")

        ' setCloseFlg runs before the owner is told to come back, so the release step happens even
        ' if backForm later throws.
        Try
            '追加排他をするデータ読込後に何もデータ補修を行わずにが画面を閉じた場合、排他を解除する
            setCloseFlg()

            'Me.Ownerのフォーム処理を呼ぶ
            pFrm.backForm(False)

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            '前画面リセット
            pFrm = Nothing

            ' These resets are in Finally, so the code snapshot, grid binding and style object are
            ' cleared even when setCloseFlg or backForm throws.
            MngItem_tmp = Nothing

            'グリッドクリア
            dgv101LMS020F010.DataSource = Nothing

            cliGridStyle = Nothing

        End Try
    End Sub
    ''' <summary>
    '''【保存ボタンクリック】 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn006LMS000F010_Click(sender As Object, e As System.EventArgs) Handles btn006LMS000F010.Click

        log(XCM.clsSysMst.logLevel.logNML, "btn006LMS000F010_Click", "保存ボタンクリック Start")

        ' UpdProc and the checks under it rethrow with Throw. Any exception from checking or
        ' updating therefore ends up here and is reported by ErrorProc.
        Try
            '保存処理へ
            UpdProc()

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
    ''' <summary>
    '''【削除ボタンクリック】 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn007LMS000F010_Click(sender As Object, e As System.EventArgs) Handles btn007LMS000F010.Click

        log(XCM.clsSysMst.logLevel.logNML, "btn007LMS000F010_Click", "削除ボタンクリック Start")

        ' Exceptions raised while deleting are reported through ErrorProc rather than escaping the
        ' click event.
        Try
            '削除処理処理へ
            DelProc()

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' 【データグリッドのセルダブルクリック】
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv090LMS020F010_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv101LMS020F010.CellDoubleClick

        ' A RowIndex or ColumnIndex of -1 means a header cell was double-clicked. Those clicks are
        ' ignored.
        log(XCM.clsSysMst.logLevel.logNML, "dgv090LMS020F010_CellDoubleClick", "管理物一覧データグリッドダブルクリック Start")

        Try

            'ヘッダー行以外ならば
            If e.RowIndex > -1 AndAlso e.ColumnIndex > -1 Then

                SelLTM_MNGITEM() '管理物テーブルから該当データを取得し、情報入力欄に表示する

                ' The loaded code is stored as the snapshot. When the code box is next validated,
                ' the comparison finds no change and setInput is not rerun for the record just
                ' loaded.
                MngItem_tmp = txt004LMS020F010.Text

            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' 【色コードボタンクリック】 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn083LMS020F010_Click(sender As Object, e As System.EventArgs) Handles btn093LMS020F010.Click

        log(XCM.clsSysMst.logLevel.logNML, "btn083LMS020F010_Click", "色コードボタンクリック Start")

        Try

            ' Using disposes the dialog. The label colour changes only on OK; Cancel keeps the
            ' previous colour.
            Using dlg As New ColorDialog
                dlg.Color = lbl094LMS020F010.BackColor

                If dlg.ShowDialog() = DialogResult.OK Then
                    lbl094LMS020F010.BackColor = dlg.Color
                End If
            End Using

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' 【管理物コードフォーカス】
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt004LMS020F010_GotFocus(sender As Object, e As System.EventArgs) Handles txt004LMS020F010.GotFocus

        log(XCM.clsSysMst.logLevel.logNML, "txt004LMS020F010_GotFocus", "管理物コードフォーカス Start")

        ' The code is captured on focus so that the Validated handler can tell whether the user
        ' actually edited it.
        Try
            '管理物コードを保持
            MngItem_tmp = txt004LMS020F010.Text

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' 【管理物コード入力後】 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt004LMS020F010_Validated(sender As Object, e As System.EventArgs) Handles txt004LMS020F010.Validated

        log(XCM.clsSysMst.logLevel.logNML, "txt004LMS020F010_Validated", "管理物コード入力 Start")

        ' The compare ignores case, kana type and width. Changing "a001" to "A001", or half-width
        ' to full-width digits, counts as no change, so nothing is reloaded.
        Try
            '管理物コードが変更されていれば
            If System.Globalization.CultureInfo.CurrentCulture.CompareInfo.Compare(MngItem_tmp, txt004LMS020F010.Text, System.Globalization.CompareOptions.IgnoreCase Or System.Globalization.CompareOptions.IgnoreKanaType Or System.Globalization.CompareOptions.IgnoreWidth) <> 0 Then

                ' setInput fills the read-only fields for the entered code, and then a grid row is
                ' selected. The snapshot is updated afterwards so that a second validation without
                ' edits does nothing.
                setInput() '編集不可・入力不可の箇所に値を表示する
                selGridRecord(0, 0) 'データグリッドの行を選択する


                MngItem_tmp = txt004LMS020F010.Text

                'タイトル
                Div1_Nm_tmp = txt011LMS020F010.Text
                ' The titles are captured after setInput has filled them, so they reflect the
                ' newly entered code. ChkTitleUpd later warns if either is cleared before saving.
                Div2_Nm_tmp = txt020LMS020F010.Text

            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' 【管理物名入力時】
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt006LMS020F010_TextChanged(sender As Object, e As System.EventArgs) Handles txt006LMS020F010.TextChanged

        log(XCM.clsSysMst.logLevel.logNML, "txt004LMS020F010_TextChanged", "管理物名入力 Start")

        Try
            ' The label mirrors the name text, so the colour preview shows the name it applies to.
            If txt006LMS020F010.Text IsNot Nothing Then
                '文字が入力されていれば
                lbl094LMS020F010.Text = txt006LMS020F010.Text
            Else
                lbl094LMS020F010.Text = Nothing
            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
    ''' <summary>
    ''' 【データグリッドヘッダークリック時】
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv101LMS020F010_Sorted(sender As Object, e As System.EventArgs) Handles dgv101LMS020F010.Sorted

        log(XCM.clsSysMst.logLevel.logNML, "dgv101LMS020F010_Sorted", "データグリッドヘッダークリック時(ソート時) Start")

        ' Row colours are reapplied after every sort because the row order has changed.
        Try
            '管理物データグリッドの色を設定する
            ColorSet()

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region

#Region "メソッド"
    ''' <summary>
    ''' 【保存】
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdProc()

        log(XCM.clsSysMst.logLevel.logDBG, "UpdProc", "管理物追加・更新処理 Start")

        Try
            'チェック処理が被りが無い場合
            If ChkData() Then

                ' This is reached only when ChkData returns True. Afterwards the grid is rebound
                ' to fresh data, the inputs are cleared, focus returns to the code box, colours
                ' are reapplied and the matrix inputs are re-enabled.
                UpdLTM_MNGITEM()

                'グリッドにデータを結びつける
                dgv101LMS020F010.DataSource = getAllMngItem()
                '更新されたデータを選択
                selGridRecord(0, 0)

                '情報入力欄
                '入力内容を削除
                delInput()
                'フォーカス
                txt004LMS020F010.Select()

                '管理物データグリッドの色を設定する
                ColorSet()

                'マトリックスの項目の入力項目の制御
                setDivTipe_Enable(DivType_Enable_True)

            End If

        Catch ex As Exception
            ' Rethrowing passes the exception to the save button handler, which reports it.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 【入力チェック】
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ChkData() As Boolean

        log(XCM.clsSysMst.logLevel.logDBG, "ChkData", "入力チェック Start")

        '固定コードのテーブル
        Dim dcCls As XSP.clsLTM_MNGITEM = New XSP.clsLTM_MNGITEM()
        ' dtChk stays Nothing unless the fixed-code lookup below returns a table.
        Dim dtChk As DataTable = Nothing

        ' ValidateChildren runs first so that pending Validated handlers (including the code box
        ' reload) finish before the required checks read the field values. If validation is
        ' cancelled, the method returns False with no errors added.
        Try

            '必須エラーの前に行う
            If Not ValidateChildren() Then
                Return False
            End If
            '必須チェック
            '管理物コード
            If String.IsNullOrEmpty(txt004LMS020F010.Text) Then
                ' Errors are only added to a list here, not returned. Every check below still
                ' runs, so one save attempt reports all problems at once.
                addErrList("E0001", "txt004LMS020F010", lbl003LMS020F010.Text, Nothing)
            Else
                '　特殊文字チェック
                If Not XCM.clsMisc.chkSjis(txt004LMS020F010.Text) Then
                    ' A code that fails chkSjis gets E0021 with the "特殊文字" wording. This check
                    ' runs only when the code is not empty.
                    addErrList("E0021", txt004LMS020F010.Name, lbl003LMS020F010.Text, New String() {"特殊文字", Nothing})
                End If
            End If
            '管理物名
            If String.IsNullOrEmpty(txt006LMS020F010.Text) Then
                addErrList("E0001", "txt006LMS020F010", lbl005LMS020F010.Text, Nothing)
            End If
            '名称
            If String.IsNullOrEmpty(txt008LMS020F010.Text) Then
                addErrList("E0001", "txt008LMS020F010", lbl007LMS020F010.Text, Nothing)
            End If

            '管理物項目入力チェック
            'マトリックス設定・項目
            ChkTitleRNM(txt011LMS020F010, txt013LMS020F010, grp009LMS020F010)

            '（更新時）
            ChkTitleUpd(txt011LMS020F010, Div1_Nm_tmp, grp009LMS020F010)

            'マトリックス設定・項目
            ChkTitleRNM(txt020LMS020F010, txt022LMS020F010, grp018LMS020F010)

            '（更新時）
            ChkTitleUpd(txt020LMS020F010, Div2_Nm_tmp, grp018LMS020F010)

            'マトリックス（ポジション・行項目）
            ChkTitleRNM(txt033LMS020F010, txt035LMS020F010, grp031LMS020F010)
            'マトリックス（ポジション・行項目）
            ChkTitleRNM(txt040LMS020F010, txt042LMS020F010, grp038LMS020F010)
            'マトリックス（ポジション・行項目）
            ChkTitleRNM(txt052LMS020F010, txt054LMS020F010, grp050LMS020F010)
            'マトリックス（ポジション・行項目）
            ChkTitleRNM(txt057LMS020F010, txt059LMS020F010, grp055LMS020F010)
            'マトリックス（ポジション・行項目）
            ChkTitleRNM(txt064LMS020F010, txt066LMS020F010, grp062LMS020F010)
            'マトリックス（ポジション・行項目）
            ChkTitleRNM(txt076LMS020F010, txt078LMS020F010, grp074LMS020F010)

            'マトリックス（ルケーション－レベル）
            ChkTitleRNM(txt045LMS020F010, txt049LMS020F010, grp043LMS020F010)
            'マトリックス（ルケーション－レベル）
            ChkTitleRNM(txt069LMS020F010, txt073LMS020F010, grp067LMS020F010)
            'マトリックス（ルケーション－レベル）
            ChkTitleRNM(txt081LMS020F010, txt085LMS020F010, grp079LMS020F010)
            'マトリックス（ルケーション－レベル）
            ChkTitleRNM(txt088LMS020F010, txt092LMS020F010, grp086LMS020F010)


            'その他項目
            'ロケーションマスタを使用する
            ChkTitleRNM(txt107LMS020F010, txt109LMS020F010, grp027LMS020F010)
            'ロットマスタを使用する
            ChkTitleRNM(txt115LMS020F010, txt117LMS020F010, grp113LMS020F010)


            'ＤＢよりデータテーブルを取得します
            dtChk = dcCls.getLTM_MNGITEM_FIXED_CD1(txt004LMS020F010.Text)

            ' A Nothing table or zero rows passes this check. E0034 is raised only when rows exist
            ' for this code and the fixed-code box shows "1".
            If Not dtChk Is Nothing AndAlso dtChk.Rows.Count > 0 Then
                If cmb099LMS020F010.Text = "1" Then
                    addErrList("E0034", cmb099LMS020F010.Name, lbl098LMS020F010.Text, New String() {"この固定コードは複数", Nothing})
                End If


            End If

            ' Any collected error moves the user to the error form through nextErrForm and returns
            ' False, so UpdProc skips the update.
            If getErrCount() > 0 Then
                nextErrForm()
                Return False
            End If

            Return True
        Catch ex As Exception
            Throw

        Finally
            ' dcCls is dropped in Finally whether the checks pass, fail or throw.
            dcCls = Nothing

        End Try

    End Function
    ''' <summary>
    ''' 【入力チェック】タイトル略称名
    ''' </summary>
    ''' <param name="txtTitle"></param>
    ''' <param name="txtTitleRnm"></param>
    ''' <param name="groupTitle"></param>
    ''' <remarks></remarks>
    Private Sub ChkTitleRNM(ByVal txtTitle As TextBox, ByVal txtTitleRnm As TextBox, ByVal groupTitle As GroupBox)
        ' Each title and abbreviation pair must be both empty or both filled. For example, a title
        ' "Shelf" with an empty abbreviation flags the abbreviation box. An abbreviation with no
        ' title flags the title box. Both empty passes.
        log(XCM.clsSysMst.logLevel.logDBG, "ChkTitle", "入力チェック(タイトル・略称名) Start")

        Try

            '入力項目に空要素があればエラーをセットする
            If (String.IsNullOrEmpty(txtTitle.Text) AndAlso Not String.IsNullOrEmpty(txtTitleRnm.Text)) Then
                addErrList("E0003", txtTitle.Name, groupTitle.Text, New String() {"項目名が入力されていない", "登録", Nothing})
            ElseIf (Not String.IsNullOrEmpty(txtTitle.Text) AndAlso String.IsNullOrEmpty(txtTitleRnm.Text)) Then
                addErrList("E0003", txtTitleRnm.Name, groupTitle.Text, New String() {"略称が入力されていない", "登録", Nothing})
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' 【入力チェック】タイトル略称名文字
    ''' </summary>
    ''' <param name="txtTitle"></param>
    ''' <param name="txtTitleRnm"></param>
    ''' <param name="txtTitleChar"></param>
    ''' <param name="groupTitle"></param>
    ''' <remarks></remarks>
    Private Sub ChkTitleRNMChar(ByVal txtTitle As TextBox, ByVal txtTitleRnm As TextBox, ByVal txtTitleChar As TextBox, ByVal groupTitle As GroupBox)
        ' Applies the same rule to three boxes: all empty or all filled passes. Any mix adds one
        ' E0003 error, always placed on the title box.
        log(XCM.clsSysMst.logLevel.logDBG, "ChkTitleRNMChar", "入力チェック(タイトル・略称名・１文字略称名) Start")

        Try

            '項目名・略称・１文字略称のいずれかが入力されていない場合
            If String.IsNullOrEmpty(txtTitle.Text) OrElse String.IsNullOrEmpty(txtTitleRnm.Text) OrElse String.IsNullOrEmpty(txtTitleChar.Text) Then
                ' The empty Then branch is what lets the all-empty case through without an error.
                If String.IsNullOrEmpty(txtTitle.Text) And String.IsNullOrEmpty(txtTitleRnm.Text) And String.IsNullOrEmpty(txtTitleChar.Text) Then

                Else

                    addErrList("E0003", txtTitle.Name, groupTitle.Text, New String() {"項目名,略称,１文字略称が全て入力されていない", "登録", Nothing})
                End If
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' 【入力チェック】更新
    ''' </summary>
    ''' <param name="txtTitle"></param>
    ''' <param name="txtTitleTmp"></param>
    ''' <param name="groupTitle"></param>
    ''' <remarks></remarks>
    Private Sub ChkTitleUpd(ByVal txtTitle As TextBox, ByVal txtTitleTmp As String, ByVal groupTitle As GroupBox)
        ' Uses the title captured when the code was validated. If that snapshot was "Size" and the
        ' box is now empty, E0003 is added and the save is blocked. A filled box, or an empty
        ' snapshot, passes.
        log(XCM.clsSysMst.logLevel.logDBG, "ChkTitle", "入力チェック（更新時） Start")

        Try

            If String.IsNullOrEmpty(txtTitle.Text) AndAlso Not String.IsNullOrEmpty(txtTitleTmp) Then
                '※マトリックス・項目名が削除されることを警告する。
                addErrList("E0003", txtTitle.Name, groupTitle.Text, New String() {groupTitle.Text & "について一度登録を行った", "未入力の設定は", Nothing})
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

End Class

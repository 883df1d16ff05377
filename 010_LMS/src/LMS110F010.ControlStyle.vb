' Sets up the management-item input screen for the item chosen in cmb002LMS110F010, and deletes
' that item's definition. setControlStyle takes the DataRow behind that combo and filters the
' form's cached master tables by the item code. It binds the filtered tables to the dependent
' combos, then uses the row's title, flag and required-flag columns to show, hide, label and
' colour each input section, clearing each section through its setDispItem_ helper. DelProc
' validates the entry and asks for confirmation. It then deletes the definition inside a
' transaction, reloads the grid on the same connection and clears the inputs. Both methods work on
' whatever cmb002LMS110F010 currently holds, and setControlStyle does nothing when no row is
' selected there.
Partial Public Class LMS110F010
    Inherits LMS000F010

    ''' <summary>
    ''' 管理項目入力画面の選択コントロールの内容をもとに各項目の部品のスタイルを統括的に決定する
    ''' </summary>
    Private Sub setControlStyle()
        ' Only a start entry is logged; an exception leaves through the rethrow below without any
        ' matching end entry.
        log(XCM.clsSysMst.logLevel.logNML, "setControlStyle", "コントロールのスタイル変更 Start")
        Try
            '正常にDataRowが取れた場合は
            Dim drw As DataRow = cmb002LMS110F010.SelectedRowValue
            ' With no row behind the selection the whole body is skipped, and every control keeps
            ' the style, bindings and visibility left by the previous item.
            If Not drw Is Nothing Then
                Dim dtb As DataTable
                Dim dtbMngstatus As DataTable
                Dim dtbKeepLct As DataTable
                Dim dtbCmb1 As DataTable
                Dim dtbCmb2 As DataTable

                ' Each master cache is narrowed with a DataTable.Select filter built from the item
                ' code: the combo text is passed through cliCom.getDtItmValue and wrapped in
                ' single quotes. The keep-location, division and lend-combo tables below are
                ' filtered the same way.
                dtbMngstatus = getTableFromRows(m_dtMngStatus, m_dtMngStatus.Select("MNGITEM_CD='" & cliCom.getDtItmValue(cmb002LMS110F010.Text) & "'"))
                ' Display and value members are assigned before DataSource so the new table is
                ' bound with the code column already chosen; DisplayMemberEx names the column
                ' shown next to the code.
                cmb134LMS110F010.DisplayMember = "MNGSTATUS_CD"
                cmb134LMS110F010.DisplayMemberEx = "MNGSTATUS_NM"
                cmb134LMS110F010.ValueMember = "MNGSTATUS_CD"
                cmb134LMS110F010.DataSource = dtbMngstatus
                cmb134LMS110F010.setDropDownWidth()
                ' Initial status choice: a row whose FIXED_CD3 is "2" wins; otherwise a row whose
                ' FIXED_CD3 is "1"; if getIndexFromDataTable returns -1 for both, SelectedIndex is
                ' not set here. For example, a table holding only FIXED_CD3 "1" and "3" selects
                ' the "1" row.
                If cliCom.getIndexFromDataTable(dtbMngstatus, "FIXED_CD3", "2") = -1 Then  '新規が管理状態に含まれていない場合は2番目要素が初期選択
                    If cliCom.getIndexFromDataTable(dtbMngstatus, "FIXED_CD3", "1") = -1 Then  'OLDも含まれていない場合は何も選択しない
                    Else
                        cmb134LMS110F010.SelectedIndex = cliCom.getIndexFromDataTable(dtbMngstatus, "FIXED_CD3", "1")
                    End If
                Else
                    cmb134LMS110F010.SelectedIndex = cliCom.getIndexFromDataTable(dtbMngstatus, "FIXED_CD3", "2")
                End If

                dtbKeepLct = getTableFromRows(m_dtMngKeepLct, m_dtMngKeepLct.Select("MNGITEM_CD='" & cliCom.getDtItmValue(cmb002LMS110F010.Text) & "'"))
                cmb138LMS110F010.DisplayMember = "KEEPLCT_CD"
                cmb138LMS110F010.DisplayMemberEx = "KEEPLCT_NM"
                cmb138LMS110F010.ValueMember = "KEEPLCT_CD"
                cmb138LMS110F010.DataSource = dtbKeepLct
                cmb138LMS110F010.setDropDownWidth()
                ' This branch is decided by the status table's FIXED_CD3, not by the keep-location
                ' table, and the index is then looked up in dtbKeepLct by FIXED_CD2. Status "2"
                ' present selects the keep location with FIXED_CD2 "2"; otherwise status "1"
                ' present selects FIXED_CD2 "1". A lookup that finds nothing yields -1, which as a
                ' ComboBox SelectedIndex leaves no item selected.
                If cliCom.getIndexFromDataTable(dtbMngstatus, "FIXED_CD3", "2") = -1 Then  '新規が管理状態に含まれていない場合は2番目要素が初期選択
                    If cliCom.getIndexFromDataTable(dtbMngstatus, "FIXED_CD3", "1") = -1 Then  'OLDも含まれていない場合は何も選択しない
                    Else
                        cmb138LMS110F010.SelectedIndex = cliCom.getIndexFromDataTable(dtbKeepLct, "FIXED_CD2", "1")
                    End If
                Else
                    cmb138LMS110F010.SelectedIndex = cliCom.getIndexFromDataTable(dtbKeepLct, "FIXED_CD2", "2")
                End If

                ' Select Case True: the first Case whose comparison evaluates to True runs, so at
                ' most one of the "0", "1" and "2" branches is taken. Any other DIV1TEXT_FLG
                ' value, including the empty string a DBNull gives from ToString, falls to Case
                ' Else and leaves LinkControls as set for the previous item.
                Dim bolRdoState As Boolean = True 'ラジオボタンで判定するのはtrueか無しのため

                '------------------------------------------
                '--               第1区分                 --
                '------------------------------------------
                Select Case bolRdoState
                    Case string.Equals(drw("DIV1TEXT_FLG").ToString, "0")
                        ' LinkControls receives control names, not control references; flag "0"
                        ' pairs the division combo with its label.
                        rdo024LMS110F010.LinkControls = {cmb025LMS110F010.Name, lbl026LMS110F010.Name}
                    Case string.Equals(drw("DIV1TEXT_FLG").ToString, "1")
                        rdo024LMS110F010.LinkControls = {txt027LMS110F010.Name}
                    Case string.Equals(drw("DIV1TEXT_FLG").ToString, "2")
                        rdo024LMS110F010.LinkControls = {dte028LMS110F010.Name}
                    Case Else
                        '特に処理はしない
                End Select

                'コントロール表示制御
                lbl021LMS110F010.Visible = Not String.IsNullOrEmpty(drw("DIV1TITLE").ToString)
                ' An empty title, including a DBNull column, hides the section's two labels and
                ' group box. Every titled section below follows the same rule.
                lbl022LMS110F010.Visible = Not String.IsNullOrEmpty(drw("DIV1TITLE").ToString)
                grp023LMS110F010.Visible = Not String.IsNullOrEmpty(drw("DIV1TITLE").ToString)

                ' One input form is shown per flag: "0" shows the combo and its label, "1" the
                ' text box, and "2" the date picker together with rdo141LMS110F010. For any other
                ' value all of them are hidden.
                cmb025LMS110F010.Visible = string.Equals(drw("DIV1TEXT_FLG").ToString, "0")
                lbl026LMS110F010.Visible = string.Equals(drw("DIV1TEXT_FLG").ToString, "0")

                txt027LMS110F010.Visible = string.Equals(drw("DIV1TEXT_FLG").ToString, "1")

                dte028LMS110F010.Visible = string.Equals(drw("DIV1TEXT_FLG").ToString, "2")
                rdo141LMS110F010.Visible = string.Equals(drw("DIV1TEXT_FLG").ToString, "2")

                ' This pair is hidden only for flag "1", so it stays visible for "0", "2" and any
                ' unknown flag value.
                cmb030LMS110F010.Visible = Not string.Equals(drw("DIV1TEXT_FLG").ToString, "1")
                lbl031LMS110F010.Visible = Not string.Equals(drw("DIV1TEXT_FLG").ToString, "1")

                'タイトルセット
                lbl022LMS110F010.Text = drw("DIV1TITLE").ToString

                '第1区分【ラジオ以外】のコンポーネント、【ラジオ】のコンポーネントのコンポーネント内容をそれぞれ設定する
                '第1区分入力形式のクリア処理
                setDispItem_Div1("1", Nothing)
                ' Both clearing calls run, "1" first and then "0", before the combo below may be
                ' rebound, so no value from the previous item stays in either form.
                setDispItem_Div1("0", Nothing)

                '第1区分【ラジオ以外】のコンポーネントの内容をデータで設定する
                If string.Equals(drw("DIV1TEXT_FLG").ToString, "0") Then
                    '該当する第1区分を取得する
                    dtb = getTableFromRows(m_dtDiv1, m_dtDiv1.Select("MNGITEM_CD='" & cliCom.getDtItmValue(cmb002LMS110F010.Text) & "'"))
                    ' The division table is bound only when the flag selects the combo form, and
                    ' setDropDownWidth is called only after the new DataSource is in place.
                    cmb025LMS110F010.DisplayMember = "DIV1_CD"
                    cmb025LMS110F010.DisplayMemberEx = "DIV1_NM"
                    cmb025LMS110F010.ValueMember = "DIV1_CD"
                    cmb025LMS110F010.DataSource = dtb
                    cmb025LMS110F010.setDropDownWidth()
                Else
                    '行くない場合は空白に設定
                    If cmb025LMS110F010.DataSource IsNot Nothing Then
                        ' For the other flags, the table bound on an earlier call is emptied in
                        ' place instead of being replaced. DirectCast expects that source to be a
                        ' DataTable and would throw InvalidCastException for any other type; when
                        ' nothing was bound yet, nothing happens.
                        DirectCast(cmb025LMS110F010.DataSource, DataTable).Rows.Clear()
                    End If
                End If

                ' The same Select Case True pattern as the first division, driven by DIV2TEXT_FLG;
                ' an unmatched value keeps the previous LinkControls of rdo035LMS110F010.
                Dim bolRdoState2 As Boolean = True 'ラジオボタンで判定するのはtrueか無しのため

                '------------------------------------------
                '--               第2区分                 --
                '------------------------------------------
                Select Case bolRdoState2
                    Case string.Equals(drw("DIV2TEXT_FLG").ToString, "0")
                        rdo035LMS110F010.LinkControls = {cmb036LMS110F010.Name, lbl037LMS110F010.Name}
                    Case string.Equals(drw("DIV2TEXT_FLG").ToString, "1")
                        rdo035LMS110F010.LinkControls = {txt038LMS110F010.Name}
                    Case string.Equals(drw("DIV2TEXT_FLG").ToString, "2")
                        rdo035LMS110F010.LinkControls = {dte039LMS110F010.Name}
                    Case Else
                        '特に処理しない
                End Select

                'コントロール表示制御
                lbl032LMS110F010.Visible = Not String.IsNullOrEmpty(drw("DIV2TITLE").ToString)
                lbl033LMS110F010.Visible = Not String.IsNullOrEmpty(drw("DIV2TITLE").ToString)
                grp034LMS110F010.Visible = Not String.IsNullOrEmpty(drw("DIV2TITLE").ToString)

                ' Visibility mirrors the first division: "0" shows the combo and label, "1" the
                ' text box, and "2" the date picker with rdo142LMS110F010.
                cmb036LMS110F010.Visible = string.Equals(drw("DIV2TEXT_FLG").ToString, "0")
                lbl037LMS110F010.Visible = string.Equals(drw("DIV2TEXT_FLG").ToString, "0")

                txt038LMS110F010.Visible = string.Equals(drw("DIV2TEXT_FLG").ToString, "1")

                dte039LMS110F010.Visible = string.Equals(drw("DIV2TEXT_FLG").ToString, "2")
                rdo142LMS110F010.Visible = string.Equals(drw("DIV2TEXT_FLG").ToString, "2")

                ' Hidden only for flag "1", so this pair is also shown for unknown flag values.
                cmb041LMS110F010.Visible = Not string.Equals(drw("DIV2TEXT_FLG").ToString, "1")
                lbl042LMS110F010.Visible = Not string.Equals(drw("DIV2TEXT_FLG").ToString, "1")

                'タイトルセット
                lbl033LMS110F010.Text = drw("DIV2TITLE").ToString

                '第2区分【ラジオ以外】のコンポーネント、【ラジオ】のコンポーネントのコンポーネント内容をそれぞれ設定する
                'クリア処理
                setDispItem_Div2("1", Nothing)
                setDispItem_Div2("0", Nothing)

                '第2区分【ラジオ以外】のコンポーネントの内容をデータで設定する
                If string.Equals(drw("DIV2TEXT_FLG").ToString, "0") Then
                    '該当する第2区分を取得する
                    dtb = getTableFromRows(m_dtDiv2, m_dtDiv2.Select("MNGITEM_CD='" & cliCom.getDtItmValue(cmb002LMS110F010.Text) & "'"))
                    ' The local dtb from the first division is overwritten here; the first
                    ' division's combo keeps the table it was already bound to.
                    cmb036LMS110F010.DisplayMember = "DIV2_CD"
                    cmb036LMS110F010.DisplayMemberEx = "DIV2_NM"
                    cmb036LMS110F010.ValueMember = "DIV2_CD"
                    cmb036LMS110F010.DataSource = dtb
                    cmb036LMS110F010.setDropDownWidth()
                Else
                    '行くない場合は空白に設定
                    If cmb036LMS110F010.DataSource IsNot Nothing Then
                        ' As with the first division, a stale bound table is emptied rather than
                        ' replaced.
                        DirectCast(cmb036LMS110F010.DataSource, DataTable).Rows.Clear()
                    End If
                End If


                '------------------------------------------
                '--              備考                    --
                '------------------------------------------
                'コントロール表示制御
                lbl043LMS110F010.Visible = Not String.IsNullOrEmpty(drw("BYOREKITITLE").ToString)
                lbl044LMS110F010.Visible = Not String.IsNullOrEmpty(drw("BYOREKITITLE").ToString)
                grp045LMS110F010.Visible = Not String.IsNullOrEmpty(drw("BYOREKITITLE").ToString)

                '管理項目マスタの備考必須フラグが必須なら必須色に
                If drw("BYOREKINONEED_FLG").ToString = "-1" Then
                    ' The flag is compared as text to "-1", so only that exact value paints the
                    ' label in the required colour. "0", empty or DBNull leave it black. The
                    ' colour is reset on every call so a previous item's required colour does not
                    ' carry over.
                    lbl044LMS110F010.ForeColor = XCM.clsConst.CST_REQUIRED_COLOR
                Else
                    lbl044LMS110F010.ForeColor = Color.Black
                End If

                'タイトルセット
                lbl044LMS110F010.Text = drw("BYOREKITITLE").ToString

                '備考のコンポーネントの内容をデータで設定する
                '備考入力形式のクリア処理
                setDispItem_Byoreki("1", Nothing)
                ' The remarks, date and lend-combo sections have no flag choosing a form, so both
                ' clearing calls always run in the "1" then "0" order.
                setDispItem_Byoreki("0", Nothing)


                '------------------------------------------
                '--              日付1                    --
                '------------------------------------------
                'コントロール表示制御
                lbl049LMS110F010.Visible = Not String.IsNullOrEmpty(drw("DATE1TITLE").ToString)
                lbl050LMS110F010.Visible = Not String.IsNullOrEmpty(drw("DATE1TITLE").ToString)
                grp051LMS110F010.Visible = Not String.IsNullOrEmpty(drw("DATE1TITLE").ToString)

                '管理項目マスタの日付1必須フラグが必須なら必須色に
                If drw("DATE1NEED_FLG").ToString = "-1" Then
                    ' The same required-colour rule as the remarks, keyed on DATE1NEED_FLG.
                    lbl050LMS110F010.ForeColor = XCM.clsConst.CST_REQUIRED_COLOR
                Else
                    lbl050LMS110F010.ForeColor = Color.Black
                End If

                'タイトルセット
                lbl050LMS110F010.Text = drw("DATE1TITLE").ToString

                '日付1のコンポーネントの内容をデータで設定する
                '日付1入力形式のクリア処理
                setDispItem_Date1("1", Nothing)
                setDispItem_Date1("0", Nothing)

                '------------------------------------------
                '--              日付2                    --
                '------------------------------------------
                'コントロール表示制御
                lbl058LMS110F010.Visible = Not String.IsNullOrEmpty(drw("DATE2TITLE").ToString)
                lbl059LMS110F010.Visible = Not String.IsNullOrEmpty(drw("DATE2TITLE").ToString)
                grp060LMS110F010.Visible = Not String.IsNullOrEmpty(drw("DATE2TITLE").ToString)

                '管理項目マスタの日付2必須フラグが必須なら必須色に
                If drw("DATE2NEED_FLG").ToString = "-1" Then
                    ' The same rule again, keyed on DATE2NEED_FLG.
                    lbl059LMS110F010.ForeColor = XCM.clsConst.CST_REQUIRED_COLOR
                Else
                    lbl059LMS110F010.ForeColor = Color.Black
                End If

                'タイトルセット
                lbl059LMS110F010.Text = drw("DATE2TITLE").ToString

                '日付2のコンポーネントの内容をデータで設定する
                '日付2入力形式のクリア処理
                setDispItem_Date2("1", Nothing)
                setDispItem_Date2("0", Nothing)


                '------------------------------------------
                '--          集計項目コンボボックス1      --
                '------------------------------------------
                'コントロール表示制御
                lbl067LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMCMB1TITLE").ToString)
                lbl068LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMCMB1TITLE").ToString)
                grp069LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMCMB1TITLE").ToString)

                'タイトルセット
                lbl068LMS110F010.Text = drw("MNGITEMCMB1TITLE").ToString

                '集計項目コンボボックス1のコンポーネントの内容をデータで設定する
                '集計項目コンボボックス1入力形式のクリア処理
                setDispItem_Cmb1("1", Nothing)
                setDispItem_Cmb1("0", Nothing)

                ' Lend combo 1 has no form flag, so its title alone decides both visibility and
                ' whether the combo is bound.
                If Not String.IsNullOrEmpty(drw("MNGITEMCMB1TITLE").ToString) Then
                    ' m_dtLendCmb holds the rows for both lend combos. DIV_CD, passed through the
                    ' same getDtItmValue as the item code, separates them: "1" here and "2" for
                    ' the second combo.
                    dtbCmb1 = getTableFromRows(m_dtLendCmb, m_dtLendCmb.Select("MNGITEM_CD='" & cliCom.getDtItmValue(cmb002LMS110F010.Text) & "' AND DIV_CD='" & cliCom.getDtItmValue("1") & "'"))
                    cmb071LMS110F010.DisplayMember = "CMB_CD"
                    cmb071LMS110F010.DisplayMemberEx = "CMBCNT_NM"
                    cmb071LMS110F010.ValueMember = "CMB_CD"
                    cmb071LMS110F010.DataSource = dtbCmb1
                    cmb071LMS110F010.setDropDownWidth()
                Else
                    '一つもデータがない場合は空白で設定
                    If cmb071LMS110F010.DataSource IsNot Nothing Then
                        ' Without a title, the previously bound rows are emptied, so the hidden
                        ' combo carries no entries from the last item.
                        DirectCast(cmb071LMS110F010.DataSource, DataTable).Rows.Clear()
                    End If
                End If


                '------------------------------------------
                '--          集計項目コンボボックス2      --
                '------------------------------------------
                'コントロール表示制御
                lbl076LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMCMB2TITLE").ToString)
                lbl077LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMCMB2TITLE").ToString)
                grp078LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMCMB2TITLE").ToString)

                'タイトルセット
                lbl077LMS110F010.Text = drw("MNGITEMCMB2TITLE").ToString

                '集計項目コンボボックス2のコンポーネントの内容をデータで設定する
                '集計項目コンボボックス2入力形式のクリア処理
                setDispItem_Cmb2("1", Nothing)
                setDispItem_Cmb2("0", Nothing)

                If Not String.IsNullOrEmpty(drw("MNGITEMCMB2TITLE").ToString) Then
                    ' The same filter as combo 1, but with DIV_CD "2".
                    dtbCmb2 = getTableFromRows(m_dtLendCmb, m_dtLendCmb.Select("MNGITEM_CD='" & cliCom.getDtItmValue(cmb002LMS110F010.Text) & "' AND DIV_CD='" & cliCom.getDtItmValue("2") & "'"))
                    cmb080LMS110F010.DisplayMember = "CMB_CD"
                    cmb080LMS110F010.DisplayMemberEx = "CMBCNT_NM"
                    cmb080LMS110F010.ValueMember = "CMB_CD"
                    cmb080LMS110F010.DataSource = dtbCmb2
                    cmb080LMS110F010.setDropDownWidth()
                Else
                    '一つもデータがない場合は空白で設定
                    If cmb080LMS110F010.DataSource IsNot Nothing Then
                        DirectCast(cmb080LMS110F010.DataSource, DataTable).Rows.Clear()
                    End If
                End If

                '------------------------------------------
                '--          集計項目テキスト1            --
                '------------------------------------------
                'コントロール表示制御
                lbl092LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMTEXT1TITLE").ToString)
                ' Text sections are cleared with a single "0" call instead of the "1" then "0"
                ' pair used above.
                lbl093LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMTEXT1TITLE").ToString)
                grp094LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMTEXT1TITLE").ToString)

                'タイトルセット
                lbl093LMS110F010.Text = drw("MNGITEMTEXT1TITLE").ToString

                '集計項目テキスト1のコンポーネントの内容をデータで設定する
                '入力形式のクリア処理
                setDispItem_Text1("0", Nothing)

                '------------------------------------------
                '--          集計項目テキスト2            --
                '------------------------------------------
                'コントロール表示制御
                lbl096LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMTEXT2TITLE").ToString)
                lbl097LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMTEXT2TITLE").ToString)
                grp098LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMTEXT2TITLE").ToString)

                'タイトルセット
                lbl097LMS110F010.Text = drw("MNGITEMTEXT2TITLE").ToString

                '集計項目テキスト2のコンポーネントの内容をデータで設定する
                '入力形式のクリア処理
                setDispItem_Text2("0", Nothing)

                '------------------------------------------
                '--          集計項目テキスト3            --
                '------------------------------------------
                'コントロール表示制御
                lbl116LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMTEXT3TITLE").ToString)
                lbl117LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMTEXT3TITLE").ToString)
                ' The third text section toggles its text box directly instead of a group box.
                txt118LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMTEXT3TITLE").ToString)

                'タイトルセット
                lbl117LMS110F010.Text = drw("MNGITEMTEXT3TITLE").ToString

                '集計項目テキスト3のコンポーネントの内容をデータで設定する
                '入力形式のクリア処理
                setDispItem_Text3("0", Nothing)

                '------------------------------------------
                '--          集計項目チェックボックス1    --
                '------------------------------------------
                'コントロール表示制御
                lbl100LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMCHK1TITLE").ToString)
                ' Check box sections are cleared with "0" as the second argument instead of
                ' Nothing.
                lbl101LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMCHK1TITLE").ToString)
                grp102LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMCHK1TITLE").ToString)

                'タイトルセット
                lbl101LMS110F010.Text = drw("MNGITEMCHK1TITLE").ToString

                '集計項目チェックボックス1のコンポーネントの内容をデータで設定する
                '入力形式のクリア処理
                setDispItem_Check1("0", "0")

                '------------------------------------------
                '--          集計項目チェックボックス2    --
                '------------------------------------------
                'コントロール表示制御
                lbl104LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMCHK2TITLE").ToString)
                lbl105LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMCHK2TITLE").ToString)
                grp106LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMCHK2TITLE").ToString)

                'タイトルセット
                lbl105LMS110F010.Text = drw("MNGITEMCHK2TITLE").ToString

                '集計項目チェックボックス2のコンポーネントの内容をデータで設定する
                '入力形式のクリア処理
                setDispItem_Check2("0", "0")

                '------------------------------------------
                '--          集計項目チェックボックス3    --
                '------------------------------------------
                'コントロール表示制御
                lbl108LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMCHK3TITLE").ToString)
                lbl109LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMCHK3TITLE").ToString)
                grp110LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMCHK3TITLE").ToString)

                'タイトルセット
                lbl109LMS110F010.Text = drw("MNGITEMCHK3TITLE").ToString

                '集計項目チェックボックス3のコンポーネントの内容をデータで設定する
                '入力形式のクリア処理
                setDispItem_Check3("0", "0")

                '------------------------------------------
                '--          集計項目チェックボックス4    --
                '------------------------------------------
                'コントロール表示制御
                lbl112LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMCHK4TITLE").ToString)
                lbl113LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMCHK4TITLE").ToString)
                grp114LMS110F010.Visible = Not String.IsNullOrEmpty(drw("MNGITEMCHK4TITLE").ToString)

                'タイトルセット
                lbl113LMS110F010.Text = drw("MNGITEMCHK4TITLE").ToString

                '集計項目チェックボックス4のコンポーネントの内容をデータで設定する
                '入力形式のクリア処理
                setDispItem_Check4("0", "0")

                '------------------------------------------
                '--              医師                --
                '------------------------------------------
                'コントロール表示制御
                lbl085LMS110F010.Visible = string.Equals(drw("DOCTORDSP_FLG").ToString, "0")
                ' Doctor controls depend on a display flag instead of a title: only the text "0"
                ' shows them, so "1", empty or DBNull hide the label, button and group.
                btn086LMS110F010.Visible = string.Equals(drw("DOCTORDSP_FLG").ToString, "0")
                grp087LMS110F010.Visible = string.Equals(drw("DOCTORDSP_FLG").ToString, "0")

                '医師区分のコンポーネントの内容をデータで設定する
                setDispItem_Doctor("1", Nothing)
                ' The doctor and first-visit sections are cleared on every call, whatever
                ' DOCTORDSP_FLG holds; after them the recipient section is cleared with a single
                ' "0" call.
                setDispItem_Doctor("0", Nothing)

                '初回受診日のコンポーネントの内容をデータで設定する
                setDispItem_FirstReceiving("1", Nothing)
                setDispItem_FirstReceiving("0", Nothing)

                'コントロール表示制御
                setDispItem_Recepient("0", Nothing)

            End If

        Catch ex As Exception
            ' The catch only rethrows, and Throw keeps the original stack trace; nothing is logged
            ' or shown here.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 削除処理
    ''' </summary>
    ''' <returns>処理結果</returns>
    Private Function DelProc() As Boolean
        ' As in setControlStyle, only a start entry is logged.
        log(XCM.clsSysMst.logLevel.logNML, "DelProc", "削除処理 Start")
        Try

            ' ChkData in delete mode gates the whole method; when it fails nothing below runs, not
            ' even the focus reset at the end.
            If ChkData(Enum_ExeMode.eDel) Then

                ' When chkDataCount is False, the I0001 message is shown instead of deleting. In
                ' the confirmation the second button is preselected, and only a Yes result
                ' proceeds. The grid count is read before the delete, so selGridRecord later
                ' receives the count from before the reload.
                If chkDataCount() Then

                    '削除確認表示.
                    If confMsg("Q0005", MessageBoxDefaultButton.Button2, "削除", Nothing) = MsgBoxResult.Yes Then

                        'グリッドのレコード数取得
                        Dim gridcount As Integer = getGridCount()

                        'DBオープン
                        Using _db As XCM.clsDB = New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)

                            ' The Using block disposes the connection even when the delete or the
                            ' reload throws. Start, commit and any rollback all run on this one
                            ' connection.
                            With _db
                                Try
                                    ' The delete runs between this call and the tranCom call
                                    ' below. The catch issues tranRollBack only while statTran is
                                    ' set.
                                    .ctlTran(XCM.clsDB.Enum_TranCtl.tranStart, False)

                                    '物理削除
                                    .setSQL(" DELETE FROM LTM_MNGITEM_DEFINITION WHERE MNGITEM_CD=@MNGITEM_CD", False)
                                    ' The code is bound as a string parameter instead of being
                                    ' concatenated into the SQL. It is the raw combo text, not
                                    ' passed through getDtItmValue as the filters in
                                    ' setControlStyle are, and every row carrying that code is
                                    ' removed.
                                    .setParam("@MNGITEM_CD", XCM.clsDB.Enum_dbType.STRING)
                                    .setVal("@MNGITEM_CD", cmb002LMS110F010.Text)
                                    ' The affected-row count is discarded, so a delete that
                                    ' matches zero rows still goes on to commit.
                                    .execNonQuery(False)

                                    .ctlTran(XCM.clsDB.Enum_TranCtl.tranCom, False)

                                    ' The reload uses the same connection after tranCom. If it
                                    ' throws, the catch runs, statTran decides whether tranRollBack
                                    ' is called, and the exception propagates, so the selection
                                    ' and clearing below are skipped.
                                    dgv140LMS110F010.DataSource = getAllMngItemDefinition(_db)
                                Catch ex As Exception
                                    If .statTran Then
                                        .ctlTran(XCM.clsDB.Enum_TranCtl.tranRollBack, False)
                                    End If
                                    ' After any rollback the exception is rethrown, so the Using
                                    ' disposes the connection and the outer catch passes the error
                                    ' on. The grid selection and input clearing after the block
                                    ' are skipped for a failed delete as well as a failed reload.
                                    Throw
                                End Try

                            End With

                        End Using

                        '追加：データグリッドビュー再表示時のレコード選択.
                        selGridRecord(gridcount, 1)

                        '入力項目クリア
                        delInput()

                        '主キークリア
                        delInputPrimaryKey()
                    End If
                Else
                    '存在しない場合のエラーメッセージ表示
                    showMsg("I0001")
                End If

                ' Focus returns to the item combo after a completed delete, a declined
                ' confirmation or the not-found message alike, but only when ChkData passed.
                cmb002LMS110F010.Select()

            End If

        Catch ex As Exception
            ' Failures are rethrown unchanged instead of being turned into a Boolean result.
            Throw
        End Try
    End Function

End Class

' Reacts to the choice of a managed item on this screen and to the buttons that open other forms.
' When the managed-item combo changes, its text filters the master tables held in pdtMngStatus,
' pdtKeepLct, pdtDiv1, pdtDiv2 and pdtLendCmb into new combo DataSources. The item's row in
' pdtMngItem then decides which optional input groups are shown and what captions they carry. Each
' button handler sets a wait cursor and opens a maintenance form through nextForm or a staff
' search through cliStaffButton.dspStaffForm. It reports any exception through the top-level
' form's ErrorProc and restores the cursor in Finally.
Imports XCM.clsCom
Imports XCM.clsDateEx
Imports XCM.clsSysMst
Imports XCM.clsStaffMst
Imports XCM.clsJournal
Imports XSP.clsStaff


Partial Public Class LSR010C010
    Inherits LSR000C010

#Region " イベント制御"

    ''' <summary>
    ''' 管理物選択変更イベント
    ''' </summary>
    Private Sub cmb052LSR010C010_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb052LSR010C010.SelectedIndexChanged, cmb052LSR010C010.TextChanged

        ' The handler is wired to both SelectedIndexChanged and TextChanged, so it runs again on
        ' every edit of the cmb052LSR010C010 text. Each run rebuilds the filtered DataSources and
        ' reapplies visibility from scratch. lendCmb and lendCmb2 start as Nothing and are
        ' assigned only when the matching free-combo title exists and pdtLendCmb has rows.
        Dim MngItemRow As DataRow()
        Dim table As DataTable
        Dim table2 As DataTable
        Dim table3 As DataTable
        Dim table_div1 As DataTable
        Dim table_div2 As DataTable
        Dim lendCmb As DataTable = Nothing
        Dim lendCmb2 As DataTable = Nothing

        'ログ
        If cmb052LSR010C010.CanFocus = True Then
            ' Both branches write the same log entry, so the message does not depend on whether
            ' the combo can take focus.
            CType(Me.TopLevelControl, XCM.frmBase).log(logLevel.logNML, "cmb052LSR010C010_SelectedIndexChanged", "管理物選択変更イベント")
        Else
            CType(Me.TopLevelControl, XCM.frmBase).log(logLevel.logNML, "cmb052LSR010C010_SelectedIndexChanged", "管理物選択変更イベント")
        End If

        ' Any exception below, such as one from a DataTable.Select filter or a DataSource
        ' assignment, goes to the top-level form's ErrorProc. Controls already changed before the
        ' failure keep their new state.
        Try

            '表示コントロール一覧を初期化
            VisibleControl = New Collection

            ' VisibleControl has just been replaced by an empty Collection, and nothing in this
            ' handler adds to it. Three outcomes reset the screen through clearMngItemInfo: no
            ' managed-item master loaded, an empty combo text, or no master row matching the text.
            ' Only when a row is found are the optional controls laid out from it.
            If Not (pdtMngItem Is Nothing) Then

                If Not (String.IsNullOrEmpty(cmb052LSR010C010.Text)) Then
                    '管理物選択されてるよ

                    '管理物状態コンボボックス
                    If Not (pdtMngStatus Is Nothing) Then
                        ' The status master is filtered by getWhereMngItemCD on the combo text and
                        ' copied into a new table by getTableFromRows. If the master has no rows,
                        ' cmb089LSR010C010 is not touched and keeps the DataSource from the
                        ' previous selection.
                        If pdtMngStatus.Rows.Count > 0 Then
                            'マスタの内容は管理物コードで絞り込み
                            table = getTableFromRows(pdtMngStatus, pdtMngStatus.Select(getWhereMngItemCD(cmb052LSR010C010.Text)))
                            '管理物状態コンボボックス
                            cmb089LSR010C010.DataSource = table
                        End If
                    End If

                    '保管場所コンボボックス
                    If Not (pdtKeepLct Is Nothing) Then
                        ' This uses the same filtering as the status combo, applied to pdtKeepLct
                        ' for cmb093LSR010C010. An empty master likewise leaves the previous
                        ' DataSource in place.
                        If pdtKeepLct.Rows.Count > 0 Then
                            'マスタの内容は管理物コードで絞り込み
                            table2 = getTableFromRows(pdtKeepLct, pdtKeepLct.Select(getWhereMngItemCD(cmb052LSR010C010.Text)))
                            '保管場所コンボボックス
                            cmb093LSR010C010.DataSource = table2
                        End If
                    End If

                    ' Here the combo text is passed through cliCom.getDtItmValue and quoted into
                    ' the MNGITEM_CD filter, while the other master filters pass the combo text
                    ' itself to getWhereMngItemCD. Only the first matching row is read below; any
                    ' further rows are ignored.
                    MngItemRow = pdtMngItem.Select("MNGITEM_CD = '" & cliCom.getDtItmValue(cmb052LSR010C010.Text) & "'")

                    ' From here each optional title column is tested for DBNull. A null title
                    ' hides that group and unchecks its checkbox. A non-null title shows the group
                    ' and uses the title as the checkbox caption. Values typed into a hidden group
                    ' stay unless a line below clears them.
                    If MngItemRow.Length > 0 Then
                        '区分１が利用されない
                        If MngItemRow(0)("DIV1TITLE") Is DBNull.Value Then
                            ' Division 1 is unused for this item, so all three of its panels are
                            ' hidden and their checkboxes unchecked. The text and date values
                            ' inside them are left as they were.
                            chk055LSR010C010.Checked = False
                            pnl054LSR010C010.Visible = False
                            chk059LSR010C010.Checked = False
                            pnl058LSR010C010.Visible = False
                            chk067LSR010C010.Checked = False
                            pnl066LSR010C010.Visible = False
                        Else
                            'ラジオボタンタイトルを動的に作成するように修正
                            Select Case MngItemRow(0)("DIV1TEXT_FLG").ToString
                                ' DIV1TEXT_FLG picks one of three mutually exclusive panels: 0
                                ' shows pnl054, 1 shows pnl058, and 2 shows pnl066. For example, a
                                ' flag of 1 hides pnl054 and pnl066, blanks and unchecks chk055
                                ' and chk067, clears dte068 and dte070, and captions chk059 with
                                ' DIV1TITLE. Case 0 clears txt060 and both dates, case 1 clears
                                ' only the dates, and case 2 clears only txt060.
                                Case 0
                                    'ラベル
                                    chk055LSR010C010.Text = MngItemRow(0)("DIV1TITLE").ToString
                                    ' The division-1 button takes the title as its caption only in
                                    ' mode 0. Its click handler opens the division maintenance
                                    ' form for division 1.
                                    btn269LSR010C010.Text = MngItemRow(0)("DIV1TITLE").ToString
                                    pnl054LSR010C010.Visible = True

                                    chk059LSR010C010.Text = ""
                                    chk059LSR010C010.Checked = False
                                    pnl058LSR010C010.Visible = False
                                    txt060LSR010C010.Text = ""

                                    chk067LSR010C010.Text = ""
                                    chk067LSR010C010.Checked = False
                                    pnl066LSR010C010.Visible = False
                                    dte068LSR010C010.DateValue = Nothing
                                    dte070LSR010C010.DateValue = Nothing

                                    '区分１
                                    If Not (pdtDiv1 Is Nothing) Then
                                        ' Only mode 0 refills cmb056LSR010C010, from pdtDiv1
                                        ' filtered by the current managed-item code. Modes 1 and 2
                                        ' leave its DataSource unchanged.
                                        If pdtDiv1.Rows.Count > 0 Then
                                            'マスタの内容は管理物コードで絞り込み
                                            table_div1 = getTableFromRows(pdtDiv1, pdtDiv1.Select(getWhereMngItemCD(cmb052LSR010C010.Text)))
                                            'コンボボックス
                                            cmb056LSR010C010.DataSource = table_div1
                                        End If
                                    End If

                                Case 1
                                    chk055LSR010C010.Text = ""
                                    chk055LSR010C010.Checked = False
                                    pnl054LSR010C010.Visible = False
                                    'テキストボックス
                                    chk059LSR010C010.Text = MngItemRow(0)("DIV1TITLE").ToString
                                    pnl058LSR010C010.Visible = True
                                    chk067LSR010C010.Text = ""
                                    chk067LSR010C010.Checked = False
                                    pnl066LSR010C010.Visible = False
                                    dte068LSR010C010.DateValue = Nothing
                                    dte070LSR010C010.DateValue = Nothing

                                ' Mode 2 shows pnl066 and hides the other two panels, emptying
                                ' txt060 but leaving dte068 and dte070 untouched.
                                Case 2
                                    'チェックボックス
                                    chk055LSR010C010.Text = ""
                                    chk055LSR010C010.Checked = False
                                    pnl054LSR010C010.Visible = False
                                    chk059LSR010C010.Text = ""
                                    chk059LSR010C010.Checked = False
                                    pnl058LSR010C010.Visible = False
                                    txt060LSR010C010.Text = ""
                                    chk067LSR010C010.Text = MngItemRow(0)("DIV1TITLE").ToString
                                    pnl066LSR010C010.Visible = True

                                ' A flag value that matches none of the three cases changes
                                ' nothing here, so the division-1 controls stay as the previous
                                ' selection left them.
                                Case Else
                                    'デフォルトで何も表示しないようにしておきたい2018.2.19
                            End Select
                        End If

                        '区分２が利用されない
                        If MngItemRow(0)("DIV2TITLE") Is DBNull.Value Then
                            ' Division 2 follows the same rules as division 1 with its own
                            ' controls. When DIV2TITLE is null, all three panels are hidden and
                            ' their checkboxes unchecked.
                            chk072LSR010C010.Checked = False
                            pnl071LSR010C010.Visible = False
                            chk076LSR010C010.Checked = False
                            pnl075LSR010C010.Visible = False
                            chk084LSR010C010.Checked = False
                            pnl083LSR010C010.Visible = False
                        Else
                            ' ラジオボタンタイトルを動的に作成するように修正
                            chk072LSR010C010.Visible = True
                            ' chk072LSR010C010 is made visible and captioned before the flag is
                            ' examined. With a flag that matches no case, it still shows the
                            ' title; cases 1 and 2 blank the caption again.
                            chk072LSR010C010.Text = MngItemRow(0)("DIV2TITLE").ToString
                            Select Case MngItemRow(0)("DIV2TEXT_FLG").ToString
                                ' This is the same three-way choice as division 1: 0 shows pnl071
                                ' and refills cmb073 from pdtDiv2, 1 shows pnl075, and 2 shows
                                ' pnl083. Case 0 clears txt077 and both dates, case 1 clears only
                                ' dte085 and dte087, and case 2 clears only txt077.
                                Case 0
                                    'ラベル
                                    chk072LSR010C010.Text = MngItemRow(0)("DIV2TITLE").ToString
                                    ' btn270LSR010C010 carries the division-2 title only in mode
                                    ' 0. Its click opens the division maintenance form for
                                    ' division 2.
                                    btn270LSR010C010.Text = MngItemRow(0)("DIV2TITLE").ToString
                                    pnl071LSR010C010.Visible = True
                                    chk076LSR010C010.Text = ""
                                    chk076LSR010C010.Checked = False
                                    pnl075LSR010C010.Visible = False
                                    txt077LSR010C010.Text = ""
                                    chk084LSR010C010.Text = ""
                                    chk084LSR010C010.Checked = False
                                    pnl083LSR010C010.Visible = False
                                    dte085LSR010C010.DateValue = Nothing
                                    dte087LSR010C010.DateValue = Nothing

                                    '区分２
                                    If Not (pdtDiv2 Is Nothing) Then
                                        If pdtDiv2.Rows.Count > 0 Then
                                            'マスタの内容は管理物コードで絞り込み
                                            table_div2 = getTableFromRows(pdtDiv2, pdtDiv2.Select(getWhereMngItemCD(cmb052LSR010C010.Text)))
                                            'コンボボックス
                                            cmb073LSR010C010.DataSource = table_div2
                                        End If
                                    End If
                                Case 1
                                    chk072LSR010C010.Text = ""
                                    chk072LSR010C010.Checked = False
                                    pnl071LSR010C010.Visible = False
                                    'テキストボックス
                                    chk076LSR010C010.Text = MngItemRow(0)("DIV2TITLE").ToString
                                    pnl075LSR010C010.Visible = True
                                    chk084LSR010C010.Text = ""
                                    chk084LSR010C010.Checked = False
                                    pnl083LSR010C010.Visible = False
                                    dte085LSR010C010.DateValue = Nothing
                                    dte087LSR010C010.DateValue = Nothing
                                Case 2
                                    'チェックボックス
                                    chk072LSR010C010.Text = ""
                                    chk072LSR010C010.Checked = False
                                    pnl071LSR010C010.Visible = False
                                    chk076LSR010C010.Text = ""
                                    chk076LSR010C010.Checked = False
                                    pnl075LSR010C010.Visible = False
                                    txt077LSR010C010.Text = ""
                                    chk084LSR010C010.Text = MngItemRow(0)("DIV2TITLE").ToString
                                    pnl083LSR010C010.Visible = True
                                Case Else
                                    'デフォルトで何も表示しないようにしておきたい2018.2.19
                            End Select
                        End If

                        '日付１が利用されない
                        If MngItemRow(0)("DATE1TITLE") Is DBNull.Value Then
                            ' The first date group is four controls shown and hidden together.
                            ' Hiding it unchecks chk096LSR010C010 but leaves dte097 and dte099
                            ' holding their values.
                            chk096LSR010C010.Checked = False
                            chk096LSR010C010.Visible = False
                            dte097LSR010C010.Visible = False
                            lbl098LSR010C010.Visible = False
                            dte099LSR010C010.Visible = False
                        Else
                            ' ラジオボタンタイトルを動的に作成するように修正
                            chk096LSR010C010.Visible = True
                            dte097LSR010C010.Visible = True
                            lbl098LSR010C010.Visible = True
                            dte099LSR010C010.Visible = True
                            chk096LSR010C010.Text = MngItemRow(0)("DATE1TITLE").ToString
                        End If

                        '日付２が利用されない
                        If MngItemRow(0)("DATE2TITLE") Is DBNull.Value Then
                            ' The second date group follows the same pattern as the first, with
                            ' chk100LSR010C010 and its three companions.
                            chk100LSR010C010.Checked = False
                            chk100LSR010C010.Visible = False
                            dte101LSR010C010.Visible = False
                            lbl102LSR010C010.Visible = False
                            dte103LSR010C010.Visible = False

                        Else
                            ' ラジオボタンタイトルを動的に作成するように修正
                            chk100LSR010C010.Visible = True
                            dte101LSR010C010.Visible = True
                            lbl102LSR010C010.Visible = True
                            dte103LSR010C010.Visible = True

                            chk100LSR010C010.Text = MngItemRow(0)("DATE2TITLE").ToString
                        End If

                        '自由テキスト１が利用されない
                        If MngItemRow(0)("MNGITEMTEXT1TITLE") Is DBNull.Value Then
                            ' For free text 1, the checkbox, text box and lik106LSR010C010 switch
                            ' together. The text box content is not cleared when hidden.
                            chk104LSR010C010.Checked = False
                            chk104LSR010C010.Visible = False
                            txt105LSR010C010.Visible = False
                            lik106LSR010C010.Visible = False
                        Else
                            ' ラジオボタンタイトルを動的に作成するように修正
                            chk104LSR010C010.Visible = True
                            txt105LSR010C010.Visible = True
                            lik106LSR010C010.Visible = True

                            chk104LSR010C010.Text = MngItemRow(0)("MNGITEMTEXT1TITLE").ToString
                        End If

                        '自由テキスト２が利用されない
                        If MngItemRow(0)("MNGITEMTEXT2TITLE") Is DBNull.Value Then
                            chk111LSR010C010.Checked = False
                            chk111LSR010C010.Visible = False
                            txt112LSR010C010.Visible = False
                            lik113LSR010C010.Visible = False
                        Else
                            ' ラジオボタンタイトルを動的に作成するように修正
                            chk111LSR010C010.Visible = True
                            txt112LSR010C010.Visible = True
                            lik113LSR010C010.Visible = True

                            chk111LSR010C010.Text = MngItemRow(0)("MNGITEMTEXT2TITLE").ToString
                        End If

                        '自由コンボ１が利用されない
                        If MngItemRow(0)("MNGITEMCMB1TITLE") Is DBNull.Value Then
                            ' Free combo 1 takes its caption from MNGITEMCMB1TITLE.
                            ' cmb119LSR010C010 is refilled from pdtLendCmb only when that title
                            ' exists.
                            chk118LSR010C010.Checked = False
                            chk118LSR010C010.Visible = False
                            cmb119LSR010C010.Visible = False
                            lbl120LSR010C010.Visible = False
                        Else
                            ' ラジオボタンタイトルを動的に作成するように修正
                            chk118LSR010C010.Visible = True
                            cmb119LSR010C010.Visible = True
                            lbl120LSR010C010.Visible = True

                            chk118LSR010C010.Text = MngItemRow(0)("MNGITEMCMB1TITLE").ToString

                            '貸出し取扱者の更新
                            If Not (pdtLendCmb Is Nothing) Then
                                If pdtLendCmb.Rows.Count > 0 Then
                                    ' pdtLendCmb holds the choices for both free combos.
                                    ' getWhereFreeCmb receives the managed-item text plus 1 here
                                    ' and 2 for cmb122LSR010C010, so that number is what separates
                                    ' the two lists. An empty pdtLendCmb leaves the old
                                    ' DataSource.
                                    lendCmb = getTableFromRows(pdtLendCmb, pdtLendCmb.Select(getWhereFreeCmb(cmb052LSR010C010.Text, 1)))
                                    cmb119LSR010C010.DataSource = lendCmb
                                End If
                            End If
                        End If

                        '自由コンボ２が利用されない
                        If MngItemRow(0)("MNGITEMCMB2TITLE") Is DBNull.Value Then
                            chk121LSR010C010.Checked = False
                            chk121LSR010C010.Visible = False
                            cmb122LSR010C010.Visible = False
                            lbl123LSR010C010.Visible = False
                        Else
                            ' ラジオボタンタイトルを動的に作成するように修正
                            chk121LSR010C010.Visible = True
                            cmb122LSR010C010.Visible = True
                            lbl123LSR010C010.Visible = True

                            chk121LSR010C010.Text = MngItemRow(0)("MNGITEMCMB2TITLE").ToString

                            '貸出し取扱者の更新
                            If Not (pdtLendCmb Is Nothing) Then
                                If pdtLendCmb.Rows.Count > 0 Then
                                    ' This uses the same master as free combo 1, filtered with the
                                    ' number 2 instead of 1.
                                    lendCmb2 = getTableFromRows(pdtLendCmb, pdtLendCmb.Select(getWhereFreeCmb(cmb052LSR010C010.Text, 2)))
                                    cmb122LSR010C010.DataSource = lendCmb2
                                End If
                            End If

                        End If

                        '自由チェック１が利用されない
                        If MngItemRow(0)("MNGITEMCHK1TITLE") Is DBNull.Value Then
                            ' Each of the four free-check groups pairs a checkbox with a combo.
                            ' They differ only in the title column and controls used, and hiding
                            ' one does not touch the combo's selection.
                            chk124LSR010C010.Checked = False
                            chk124LSR010C010.Visible = False
                            cmb125LSR010C010.Visible = False
                        Else
                            ' ラジオボタンタイトルを動的に作成するように修正
                            chk124LSR010C010.Visible = True
                            cmb125LSR010C010.Visible = True

                            chk124LSR010C010.Text = MngItemRow(0)("MNGITEMCHK1TITLE").ToString
                        End If

                        '自由チェック２が利用されない
                        If MngItemRow(0)("MNGITEMCHK2TITLE") Is DBNull.Value Then
                            chk126LSR010C010.Checked = False
                            chk126LSR010C010.Visible = False
                            cmb127LSR010C010.Visible = False
                        Else
                            ' ラジオボタンタイトルを動的に作成するように修正
                            chk126LSR010C010.Visible = True
                            cmb127LSR010C010.Visible = True

                            chk126LSR010C010.Text = MngItemRow(0)("MNGITEMCHK2TITLE").ToString
                        End If

                        '自由チェック３が利用されない
                        If MngItemRow(0)("MNGITEMCHK3TITLE") Is DBNull.Value Then
                            chk128LSR010C010.Checked = False
                            chk128LSR010C010.Visible = False
                            cmb129LSR010C010.Visible = False
                        Else
                            ' ラジオボタンタイトルを動的に作成するように修正
                            chk128LSR010C010.Visible = True
                            cmb129LSR010C010.Visible = True

                            chk128LSR010C010.Text = MngItemRow(0)("MNGITEMCHK3TITLE").ToString
                        End If

                        '自由チェック４が利用されない
                        If MngItemRow(0)("MNGITEMCHK4TITLE") Is DBNull.Value Then
                            chk130LSR010C010.Checked = False
                            chk130LSR010C010.Visible = False
                            cmb131LSR010C010.Visible = False
                        Else
                            ' ラジオボタンタイトルを動的に作成するように修正
                            chk130LSR010C010.Visible = True
                            cmb131LSR010C010.Visible = True

                            chk130LSR010C010.Text = MngItemRow(0)("MNGITEMCHK4TITLE").ToString
                        End If

                        '備考02が利用されない
                        If MngItemRow(0)("BYOREKITITLE") Is DBNull.Value Then
                            ' The remark group uses the same null-title rule over four controls:
                            ' chk132, txt133, lbl134 and txt135.
                            chk132LSR010C010.Checked = False
                            chk132LSR010C010.Visible = False
                            txt133LSR010C010.Visible = False
                            lbl134LSR010C010.Visible = False
                            txt135LSR010C010.Visible = False
                        Else
                            chk132LSR010C010.Visible = True
                            txt133LSR010C010.Visible = True
                            lbl134LSR010C010.Visible = True
                            txt135LSR010C010.Visible = True

                            chk132LSR010C010.Text = MngItemRow(0)("BYOREKITITLE").ToString
                        End If

                        '医師表示制御フラグ
                        If MngItemRow(0)("DOCTORDSP_FLG") Is DBNull.Value OrElse _
                            MngItemRow(0)("DOCTORDSP_FLG").ToString <> "0" Then
                            ' Unlike the title columns, the doctor group is driven by a flag and
                            ' is shown only when DOCTORDSP_FLG is exactly the text "0". A null
                            ' flag, "1" or any other text hides chk136, btn137, cmb138 and lbl139
                            ' and unchecks chk136. OrElse stops before ToString when the value is
                            ' DBNull.
                            chk136LSR010C010.Checked = False
                            chk136LSR010C010.Visible = False
                            btn137LSR010C010.Visible = False
                            cmb138LSR010C010.Visible = False
                            lbl139LSR010C010.Visible = False
                        Else
                            chk136LSR010C010.Visible = True
                            btn137LSR010C010.Visible = True
                            cmb138LSR010C010.Visible = True
                            lbl139LSR010C010.Visible = True
                        End If

                        '自由テキスト3が利用されない
                        If MngItemRow(0)("MNGITEMTEXT3TITLE") Is DBNull.Value Then
                            ' Free text 3 follows the same rule as free texts 1 and 2, using
                            ' chk140, txt141 and lik142.
                            chk140LSR010C010.Checked = False
                            chk140LSR010C010.Visible = False
                            txt141LSR010C010.Visible = False
                            lik142LSR010C010.Visible = False
                        Else
                            ' ラジオボタンタイトルを動的に作成するように修正
                            chk140LSR010C010.Visible = True
                            txt141LSR010C010.Visible = True
                            lik142LSR010C010.Visible = True

                            chk140LSR010C010.Text = MngItemRow(0)("MNGITEMTEXT3TITLE").ToString
                        End If

                    Else
                        ' A non-empty code with no matching master row clears the item information
                        ' just as an empty selection does.
                        Call clearMngItemInfo()
                    End If

                Else
                    '管理物選択されてないよ
                    Call clearMngItemInfo()

                End If
            Else
                '管理物ひとつもないよ
                Call clearMngItemInfo()
            End If

            ' Normal completion leaves here; only an exception reaches the Catch below.
            Exit Sub

        Catch ex As Exception
            CType(Me.TopLevelControl, XCM.frmBase).ErrorProc(ex, True)
        End Try

    End Sub

    ''' <summary>
    ''' 管理物ボタンクリックイベント
    ''' </summary>
    Private Sub btn268LSR010C010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn268LSR010C010.Click

        'ログ
        CType(Me.TopLevelControl, XCM.frmBase).log(logLevel.logNML, "btn268LSR010C010_Click", "管理物ボタンクリックイベント")

        ' The wait cursor is set before the new form is created. Both Exit Sub and the Catch path
        ' still run Finally, so the cursor returns to Default either way.
        Try

            '大カーソル
            Me.Cursor = Cursors.WaitCursor

            '管理物メンテへ
            frmXSP240F010 = New XSP.XSP240F010
            ' A fresh XSP240F010 is built on every click and stored in frmXSP240F010, replacing
            ' any earlier instance held there. It is then handed to the top-level form's nextForm.
            CType(Me.TopLevelControl, XCM.frmBase).nextForm(frmXSP240F010)

            Exit Sub

        Catch ex As Exception
            CType(Me.TopLevelControl, XCM.frmBase).ErrorProc(ex, True)
        Finally
            '常にカーソルを元に戻す
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' 区分１ボタンクリックイベント
    ''' </summary>
    Private Sub btn269LSR010C010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn269LSR010C010.Click

        'ログ
        CType(Me.TopLevelControl, XCM.frmBase).log(logLevel.logNML, "btn269LSR010C010_Click", "区分１ボタンクリックイベント")

        Try
            '大カーソル
            Me.Cursor = Cursors.WaitCursor

            '区分１メンテへ
            frmXSP250F010 = New XSP.XSP250F010(1, cmb052LSR010C010.Text)
            ' The division maintenance form is built with division number 1 and the current
            ' managed-item combo text. This handler does not check that text, so an empty
            ' selection is passed as it is.
            CType(Me.TopLevelControl, XCM.frmBase).nextForm(frmXSP250F010)

            Exit Sub

        Catch ex As Exception
            CType(Me.TopLevelControl, XCM.frmBase).ErrorProc(ex, True)
        Finally
            '常にカーソルを元に戻す
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' 区分２ボタンクリックイベント
    ''' </summary>
    Private Sub btn270LSR010C010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn270LSR010C010.Click

        'ログ
        CType(Me.TopLevelControl, XCM.frmBase).log(logLevel.logNML, "btn270LSR010C010_Click", "区分２ボタンクリックイベント")

        Try

            '大カーソル
            Me.Cursor = Cursors.WaitCursor

            '区分２メンテへ
            frmXSP250F010 = New XSP.XSP250F010(2, cmb052LSR010C010.Text)
            ' This opens the same form as the division-1 button, constructed with 2 so it works on
            ' division 2 for the current managed-item text.
            CType(Me.TopLevelControl, XCM.frmBase).nextForm(frmXSP250F010)

            Exit Sub

        Catch ex As Exception
            CType(Me.TopLevelControl, XCM.frmBase).ErrorProc(ex, True)
        Finally
            '常にカーソルを元に戻す
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' 医師ボタンクリックイベント
    ''' </summary>
    Private Sub btn137LSR010C010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn137LSR010C010.Click

        'ログ
        CType(Me.TopLevelControl, XCM.frmBase).log(logLevel.logNML, "btn137LSR010C010_Click", "医師ボタンクリックイベント")

        Try
            '大カーソル
            Me.Cursor = Cursors.WaitCursor

            ' The staff search receives the top-level control, the names (not the instances) of
            ' cmb138LSR010C010 and lbl139LSR010C010, search mode and that combo's DoctorFlg. This
            ' button is visible only when DOCTORDSP_FLG is "0".
            cliStaffButton.dspStaffForm(TopLevelControl, _
                                cmb138LSR010C010.Name, _
                                lbl139LSR010C010.Name, _
                                Enum_DspMode.DSPMODE_SEARCH, _
                                cmb138LSR010C010.DoctorFlg)

            Exit Sub

        Catch ex As Exception
            CType(Me.TopLevelControl, XCM.frmBase).ErrorProc(ex, True)
        Finally
            '常にカーソルを元に戻す
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' 受領者ボタンクリックイベント
    ''' </summary>
    Private Sub btn156LSR010C010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn156LSR010C010.Click

        'ログ
        CType(Me.TopLevelControl, XCM.frmBase).log(logLevel.logNML, "btn156LSR010C010_Click", "受領者ボタンクリックイベント")

        Try

            '大カーソル
            Me.Cursor = Cursors.WaitCursor

            ' This is the same staff search call as the doctor button, aimed at cmb157LSR010C010
            ' and lbl158LSR010C010 and using cmb157's DoctorFlg.
            cliStaffButton.dspStaffForm(Me.TopLevelControl, _
                                        cmb157LSR010C010.Name, _
                                        lbl158LSR010C010.Name, _
                                        Enum_DspMode.DSPMODE_SEARCH, _
                                        cmb157LSR010C010.DoctorFlg)

            Exit Sub

        Catch ex As Exception
            CType(Me.TopLevelControl, XCM.frmBase).ErrorProc(ex, True)
        Finally
            '常にカーソルを元に戻す
            Me.Cursor = Cursors.Default
        End Try

    End Sub


    ''' <summary>
    ''' 貸出取扱者ボタンクリックイベント
    ''' </summary>
    Private Sub btn183LSR010C010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn183LSR010C010.Click

        'ログ
        CType(Me.TopLevelControl, XCM.frmBase).log(logLevel.logNML, "btn183LSR010C010_Click", "貸出取扱者ボタンクリックイベント")

        Try
            '大カーソル
            Me.Cursor = Cursors.WaitCursor

            ' This staff search in search mode targets cmb184LSR010C010 and lbl185LSR010C010 by
            ' name.
            cliStaffButton.dspStaffForm(Me.TopLevelControl, _
                                        cmb184LSR010C010.Name, _
                                        lbl185LSR010C010.Name, _
                                        Enum_DspMode.DSPMODE_SEARCH, _
                                        cmb191LSR010C010.DoctorFlg)

            Exit Sub

        Catch ex As Exception
            CType(Me.TopLevelControl, XCM.frmBase).ErrorProc(ex, True)
        Finally
            '常にカーソルを元に戻す
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' 借用者ボタンクリックイベント
    ''' </summary>
    Private Sub btn190LSR010C010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn190LSR010C010.Click

        'ログ
        CType(Me.TopLevelControl, XCM.frmBase).log(logLevel.logNML, "btn190LSR010C010_Click", "借用者ボタンクリックイベント")

        Try
            '大カーソル
            Me.Cursor = Cursors.WaitCursor

            ' This staff search targets cmb191LSR010C010 and lbl192LSR010C010, passing cmb191's
            ' own DoctorFlg.
            cliStaffButton.dspStaffForm(Me.TopLevelControl, _
                                        cmb191LSR010C010.Name, _
                                        lbl192LSR010C010.Name, _
                                        Enum_DspMode.DSPMODE_SEARCH, _
                                        cmb191LSR010C010.DoctorFlg)

            Exit Sub

        Catch ex As Exception
            CType(Me.TopLevelControl, XCM.frmBase).ErrorProc(ex, True)
        Finally
            '常にカーソルを元に戻す
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' 帯出者ボタンクリックイベント
    ''' </summary>
    Private Sub btn204LSR010C010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn204LSR010C010.Click

        'ログ
        CType(Me.TopLevelControl, XCM.frmBase).log(logLevel.logNML, "btn204LSR010C010_Click", "帯出者ボタンクリックイベント")

        Try
            '大カーソル
            Me.Cursor = Cursors.WaitCursor

            ' This staff search targets cmb205LSR010C010 and lbl206LSR010C010 with that combo's
            ' DoctorFlg. Like every button handler here, errors go to ErrorProc and the cursor is
            ' restored in Finally.
            cliStaffButton.dspStaffForm(Me.TopLevelControl, _
                                        cmb205LSR010C010.Name, _
                                        lbl206LSR010C010.Name, _
                                        Enum_DspMode.DSPMODE_SEARCH, _
                                        cmb205LSR010C010.DoctorFlg)

            Exit Sub

        Catch ex As Exception
            CType(Me.TopLevelControl, XCM.frmBase).ErrorProc(ex, True)
        Finally
            '常にカーソルを元に戻す
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#End Region

End Class

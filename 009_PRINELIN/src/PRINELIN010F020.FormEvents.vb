Partial Public Class PRINELIN010F020
    Inherits PRINELIN.PRINELIN000F010

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="pForm"></param>
    ''' <param name="pBasicInfo"></param>
    ''' <param name="pMngItemInfo"></param>
    ''' <param name="pLendInfo"></param>
    ''' <param name="pBack"></param>
    ''' <param name="pMngItem_Cd"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pForm As System.Windows.Forms.Form, _
                   ByVal pBasicInfo As Boolean, _
                   ByVal pMngItemInfo As Boolean, _
                   ByVal pLendInfo As Boolean, _
                   ByVal pBack As Boolean, _
                   Optional ByVal pMngItem_Cd As String = Nothing)

        InitializeComponent()

        ' rForm must be PRINELIN010F010 or PRINELIN020F010 for Load and FormClosing to act on it, and it
        ' must derive from XCM.frmBase for the cancel path. rMngItem_Cd is Nothing when no item is
        ' preset.
        Me.rForm = pForm
        ' The three tab flags decide which master lists Load binds, which combos get
        ' setDropDownWidth, and which tabs setTabVsible shows. Load reads them only after the
        ' constructor has stored them here.
        Me.rBasicInfo = pBasicInfo
        Me.rMngItemInfo = pMngItemInfo
        Me.rLendINfo = pLendInfo
        ' rBack changes only whether lbl070 is shown, and only when the caller is PRINELIN010F010.
        Me.rBack = pBack
        Me.rMngItem_Cd = pMngItem_Cd

    End Sub

    ' ''' <summary>
    ' '''フォームを開くイベント
    ' ''' </summary>
    ' ''' <param name="sender"></param>
    ' ''' <param name="e"></param>
    ' ''' <remarks></remarks>
    Private Sub PRINELIN010F020_Load(sender As Object, e As EventArgs) _
                Handles MyBase.Load

        ' Each open is logged at normal level before any work that can fail, so the log records
        ' the open even when Load takes the cancel path.
        log(XCM.clsSysMst.logLevel.logNML, _
            "PRINELIN010F020_Load", "フォームを開くイベント")
        Try

            ''クラスモジュールのインスタンスを生成
            Me.cliCom = New XSP.clsCom()
            ' A fresh client object is created on every load, and each one is set to Nothing in
            ' the FormClosing Finally block. No handler may use them once the form has started
            ' closing.
            Me.cliMngItem = New XSP.clsLTM_MNGITEM()
            Me.cliXTMStaff = New XSP.clsXTM_STAFF()
            Me.cliStaff = New XSP.clsStaff()
            Me.cliGender = New XSP.clsXTM_GENDER()

            Me.cliLendAim = New XSP.clsLTM_LENDAIM()
            Me.cliLct = New XSP.clsLTM_MNGITEMLCT()
            Me.cliMIKeepLct = New XSP.clsLTM_MNGITEMKEEPLCT()
            Me.cliMngStatus = New XSP.clsLTM_MNGITEMMNGSTATUS()
            Me.cliDiv1 = New XSP.clsLTM_DIV1()
            Me.cliDiv2 = New XSP.clsLTM_DIV2()

            ''マスタデータの取得
            Me.pdtMngItem = Me.cliMngItem.getMngItemList()
            ' These tables are loaded whatever the flags are, because the item-code handler
            ' filters keep locations, statuses and both category lists from them.
            Me.pdtDoctor = Me.cliXTMStaff.getDoctorList()
            ' pdtDoctor is bound only when rMngItemInfo is True, and pdtStaff only when rLendINfo
            ' is True. Both are still loaded here on every open.
            Me.pdtStaff = Me.cliXTMStaff.getALL_Staff()
            Me.pdtMngStatus = Me.cliMngStatus.getMngItemMngStatusAllList()
            Me.pdtDiv1 = Me.cliDiv1.getDiv1ListAll()
            Me.pdtDiv2 = Me.cliDiv2.getDiv2ListAll()
            Me.pdtKeepLct = Me.cliMIKeepLct.getMngKeepLctListAll()

            If Me.rBasicInfo Then
                ' The gender list is read only when the basic-info tab is used. It is held in a
                ' local because nothing else in this file reads it again.
                Dim w_GenderTable As DataTable = Me.cliGender.getGenderList()

                '基本情報
                Me.cmb013PRINELIN010F020.DataSource = w_GenderTable
            End If

            ''組織マスタに初期データをセット
            Me.setMngItem_Info()

            ''マスタデータをコンボにセット
            If Me.rMngItemInfo Then
                ' Binding the combo straight to pdtMngItem keeps its item positions equal to the
                ' table's row positions. The index-change handler relies on that when it reads
                ' pdtMngItem.Rows(SelectedIndex).
                Me.cmb017PRINELIN010F020.DataSource = Me.pdtMngItem
                ' Setting DataSource above already runs the index-change handler once. Setting
                ' SelectedIndex here runs it again with the starting index.
                Me.cmb017PRINELIN010F020.SelectedIndex = Me.cliCom.getIndexFromDataTable( _
                                                                    Me.pdtMngItem, _
                                                                    FIXED_CD1, 1)
                ' The doctor combo gets the whole doctor list. The search button later opens the
                ' staff lookup against this same combo.
                Me.cmb042PRINELIN010F020.DataSource = Me.pdtDoctor
            End If

            If Me.rLendINfo Then

                ' The lend-tab lists are read only when that tab is on, and they go into locals.
                ' Unlike the pdt tables, nothing in this file filters them later.
                Dim w_LendAimTable As DataTable = Me.cliLendAim.getLendAimList()

                Me.cmb056PRINELIN010F020.DataSource = w_LendAimTable

                Dim w_MngItemLctTable As DataTable = Me.cliLct.getAll_MngLct()

                Me.cmb059PRINELIN010F020.DataSource = w_MngItemLctTable

                ' The lend staff combo shares the pdtStaff table, which FormClosing releases along
                ' with the other tables.
                Me.cmb066PRINELIN010F020.DataSource = Me.pdtStaff
            End If
            ' Only the two list forms are handled. For any other caller, tab visibility is never
            ' set, and FormClosing hands nothing back.
            If Me.rForm.Name = CST_PRINELIN010F010_ID Then


                ' A preset item code is applied only when the caller is PRINELIN010F010. Setting
                ' the combo's Text raises TextChanged, which runs the item-code handler for that
                ' code. After that, setMngItem_Info runs once more with both controls locked.
                If Not Me.rMngItem_Cd Is Nothing Then

                    Dim w_Array() As String = Nothing

                    ' Setting Checked from code does not raise the Click event, so chk016's Click
                    ' handler does not run here. setMngItem_Info is called directly below instead.
                    Me.chk016PRINELIN010F020.Checked = True
                    Me.chk016PRINELIN010F020.Enabled = False
                    Me.cmb017PRINELIN010F020.Text = Me.rMngItem_Cd
                    ' Once the combo is disabled, CanFocus is False, so later runs of the
                    ' item-code handler for it log at debug level.
                    Me.cmb017PRINELIN010F020.Enabled = False

                    Me.setMngItem_Info()

                End If
                ' The lbl070 label depends on rBack only when the caller is PRINELIN010F010; for
                ' PRINELIN020F010 it is always hidden.
                If Me.rBack Then
                    Me.lbl070PRINELIN010F020.Visible = True
                Else
                    Me.lbl070PRINELIN010F020.Visible = False
                End If

                ' ''---- START 2015/11/05 -------------------------------------------------
                Me.chk077PRINELIN010F020.Visible = False
                ' For PRINELIN010F010 the chk077, nud078 and lbl079 group is always hidden; only
                ' PRINELIN020F010 shows it.
                Me.nud078PRINELIN010F020.Visible = False
                Me.lbl079PRINELIN010F020.Visible = False
                ' Both caller branches pass the same three flags. Once the caller is one of the
                ' two list forms, tab visibility depends only on the flags.
                Me.setTabVsible(Me.rBasicInfo, Me.rMngItemInfo, Me.rLendINfo)

            ElseIf Me.rForm.Name = CST_PRINELIN020F010_ID Then
                Me.lbl070PRINELIN010F020.Visible = False

                ' ''---- START 2015/11/05 -------------------------------------------------
                Me.chk077PRINELIN010F020.Visible = True
                ' The group is reset on every open from PRINELIN020F010: the box is unchecked and
                ' the count is zero. The numeric box's Text is emptied before its Value is set to
                ' 0.
                Me.chk077PRINELIN010F020.Checked = False

                Me.nud078PRINELIN010F020.Visible = True
                Me.nud078PRINELIN010F020.Text = String.Empty
                Me.nud078PRINELIN010F020.Value = 0

                Me.lbl079PRINELIN010F020.Visible = True
                Me.setTabVsible(Me.rBasicInfo, Me.rMngItemInfo, Me.rLendINfo)

            End If

            ' Drop-down widths are set after every binding in Load. The item-code handler later
            ' rebinds cmb020, cmb024, cmb028 and cmb031 without calling setDropDownWidth again.
            If Me.rBasicInfo Then
                Me.cmb013PRINELIN010F020.setDropDownWidth()

            End If
            If Me.rMngItemInfo Then
                Me.cmb017PRINELIN010F020.setDropDownWidth()
                Me.cmb020PRINELIN010F020.setDropDownWidth()
                Me.cmb024PRINELIN010F020.setDropDownWidth()
                Me.cmb028PRINELIN010F020.setDropDownWidth()
                Me.cmb031PRINELIN010F020.setDropDownWidth()
                Me.cmb042PRINELIN010F020.setDropDownWidth()

            End If
            ' This uses the same flag guard as the lend-combo bindings above, so only combos that
            ' received data in Load are measured here.
            If Me.rLendINfo Then
                Me.cmb056PRINELIN010F020.setDropDownWidth()
                Me.cmb059PRINELIN010F020.setDropDownWidth()
                Me.cmb066PRINELIN010F020.setDropDownWidth()
            End If
        Catch ex As Exception

            ''エラー時、呼出元に戻るため、キャンセル処理を行う
            Me.ErrorProc(ex, True)
            ' Any load failure marks the caller as cancelled and closes this form, so the caller
            ' must derive from XCM.frmBase.
            DirectCast(Me.rForm, XCM.frmBase).setCancelFlg(True)
            ' The caller's cancel flag is set before closeForm is called. closeForm is the same
            ' call the close button makes.
            Me.closeForm()

        End Try

    End Sub

    ' ''' <summary>
    ' '''フォームが閉じる時のイベント
    ' ''' </summary>
    ' ''' <param name="sender"></param>
    ' ''' <param name="e"></param>
    ' ''' <remarks></remarks>
    Private Sub PRINELIN010F020_FormClosing(sender As System.Object, _
                                   e As System.Windows.Forms.FormClosingEventArgs) _
                        Handles Me.FormClosing

        ' Closing is logged at normal level whichever way the form is closed.
        log(XCM.clsSysMst.logLevel.logNML, _
            "PRINELIN010F020_FormClosing", "フォームが閉じる時のイベント")


        ' The entry starts empty and is replaced only once setCloseFlg has returned without error.
        Dim kvpSelect As New DictionaryEntry()

        ' setCloseFlg runs first inside the Try. If it throws, the hand-back is skipped entirely,
        ' but the Finally block still releases everything.
        Try
            ' The close flag is set before the return value is built and handed back.
            Me.setCloseFlg()

            ''選択された項目の値を格納する
            kvpSelect = New DictionaryEntry( _
                                Me.Name, _
                                Me.rdtSelect)

            ''呼出元のフォームを戻す
            Select Case Me.rForm.Name

                ' For either caller, the entry pairs this form's Name with rdtSelect and is passed
                ' alongside rFormReturn.
                Case CST_PRINELIN010F010_ID
                    ' The caller is activated first, then given the result through backForm. The
                    ' first argument is always False on this path.
                    DirectCast(Me.rForm, PRINELIN010F010).Select()
                    '' ''---- START 2015/11/04 -------------------------------------------------
                    DirectCast(Me.rForm, PRINELIN010F010).backForm( _
                                                False, _
                                                Me.rFormReturn, _
                                                kvpSelect)
                    '' ''---- END   2015/11/04 -------------------------------------------------
                Case CST_PRINELIN020F010_ID
                    ' These are the same steps as in the PRINELIN010F010 branch, with the caller
                    ' cast to PRINELIN020F010.
                    DirectCast(Me.rForm, PRINELIN020F010).Select()
                    '' ''---- START 2015/11/04 -------------------------------------------------
                    DirectCast(Me.rForm, PRINELIN020F010).backForm( _
                                                False, _
                                                Me.rFormReturn, _
                                                kvpSelect)
                    '' ''---- END   2015/11/04 -------------------------------------------------
            End Select

        Catch ex As Exception

            ' An error while handing back is reported but not rethrown. The Finally block below
            ' still runs, and this handler never cancels the close.
            Me.ErrorProc(ex, True)

        Finally
            ' Every client and table reference is released whether or not the hand-back succeeded.
            ' The Nothing check on pdtMngItem in the item-code handler depends on this release.
            Me.cliCom = Nothing
            Me.cliMngItem = Nothing
            Me.cliXTMStaff = Nothing
            Me.cliStaff = Nothing
            Me.cliGender = Nothing

            Me.cliLendAim = Nothing
            Me.cliLct = Nothing
            Me.cliMIKeepLct = Nothing
            Me.cliMngStatus = Nothing
            Me.cliDiv1 = Nothing
            Me.cliDiv2 = Nothing

            Me.pdtMngItem = Nothing
            Me.pdtDoctor = Nothing
            Me.pdtStaff = Nothing
            Me.pdtLendFreeItem = Nothing
            Me.pdtLendCmb3 = Nothing
            Me.pdtLendCmb4 = Nothing
            Me.pdtMngStatus = Nothing
            Me.pdtKeepLct = Nothing
            Me.pdtDiv1 = Nothing
            Me.pdtDiv2 = Nothing

        End Try
    End Sub

    ''' <summary>
    ''' 閉じるボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn007PRINELIN000F010_Click(sender As Object, e As EventArgs) _
                    Handles btn007PRINELIN000F010.Click

        ' The close button only calls closeForm and returns nothing to the caller itself. The only
        ' hand-back in this file is the one in FormClosing.
        log(XCM.clsSysMst.logLevel.logNML, _
            "btn007PRINELIN000F010_Click", "閉じるボタンクリックイベント")
        Try

            ''フォームを閉じる
            Me.closeForm()

        Catch ex As Exception

            ' Every Catch in this file passes the exception to ErrorProc with True and does not
            ' rethrow it.
            Me.ErrorProc(ex, True)

        End Try

    End Sub
    ''' <summary>
    ''' 管理物を使用する
    ''' チェックボックス変更イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chk016PRINELIN010F020_Click(sender As Object, e As EventArgs) _
                    Handles chk016PRINELIN010F020.Click

        ' Only a user click raises Click, so checking chk016 from Load does not reach this
        ' handler.
        log(XCM.clsSysMst.logLevel.logNML, _
            "chk016PRINELIN010F020_Click", "管理物情報・管理物チェックボックス変更イベント")
        ' The handler only re-runs setMngItem_Info. It passes no arguments, so it does not tell
        ' setMngItem_Info whether the box was checked or cleared.
        Try

            ''管理物組織の情報を再セットする
            Me.setMngItem_Info()

        Catch ex As Exception

            Me.ErrorProc(ex, True)

        End Try
    End Sub

    ''' <summary>
    ''' 管理物情報・管理物コード変更イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmb017PRINELIN010F020_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                        Handles cmb017PRINELIN010F020.TextChanged, _
                                cmb017PRINELIN010F020.SelectedIndexChanged

        ' This handler runs for both TextChanged and SelectedIndexChanged, so one selection can
        ' run it twice. CanFocus is False while the form is not yet shown or while the combo is
        ' disabled. Calls made during Load, or after the preset code locks the combo, are
        ' therefore logged at debug level, and user changes at normal level.
        If Me.cmb017PRINELIN010F020.CanFocus() Then
            log(XCM.clsSysMst.logLevel.logNML, _
                "cmb017PRINELIN010F020_SelectedIndexChanged", "管理物情報・管理物コード変更イベント")
        Else
            log(XCM.clsSysMst.logLevel.logDBG, _
                "cmb017PRINELIN010F020_SelectedIndexChanged", "管理物情報・管理物コード変更イベント")
        End If
        Try
            ' Layout is resumed in Finally, so the many visibility changes below cause a single
            ' relayout, and layout is still resumed if something throws.
            Me.SuspendLayout()

            ' Both conditions are needed: SelectedIndex is used below as a row index into
            ' pdtMngItem, and Text is the item code used to filter the other master tables.
            If Me.cmb017PRINELIN010F020.SelectedIndex > -1 _
                AndAlso Not String.IsNullOrEmpty(Me.cmb017PRINELIN010F020.Text) Then


                ''管理物組織の情報を再セットする
                Me.setMngItem_Info()
                ' The combo's table is built from pdtKeepLct and the rows that Select matched for
                ' the item code in the combo's Text. The combo then lists only the keep locations
                ' for that code.
                Dim w_KeepLctTable As DataTable
                w_KeepLctTable = getTableFromRows(Me.pdtKeepLct, _
                            Me.pdtKeepLct.Select(Me.getWhereKeepLctMNGITEM_CD(Me.cmb017PRINELIN010F020.Text)))

                Me.cmb028PRINELIN010F020.DataSource = w_KeepLctTable
                ' The keep-location combo gets its starting index the same way Load sets it for
                ' the item combo, using FIXED_CD1 and 1.
                Me.cmb028PRINELIN010F020.SelectedIndex = Me.cliCom.getIndexFromDataTable( _
                                                                    w_KeepLctTable, _
                                                                    FIXED_CD1, 1)

                Dim w_MngStatusTable As DataTable
                w_MngStatusTable = getTableFromRows(Me.pdtMngStatus, _
                             Me.pdtMngStatus.Select(Me.getWhereMngItemMngStatusMNGITEM_CD(Me.cmb017PRINELIN010F020.Text)))

                ' Unlike the keep-location combo, the status combo is given no starting index
                ' here, so its selection after binding is left to the binding itself.
                Me.cmb031PRINELIN010F020.DataSource = w_MngStatusTable


                ' pdtMngItem is set to Nothing in FormClosing, so this guard stops the row lookups
                ' after the form has started closing.
                If Not Me.pdtMngItem Is Nothing Then
                    ' All five captions are read from the pdtMngItem row at the combo's index
                    ' before any visibility is decided. A checkbox that is later hidden still
                    ' carries the current item's caption, which may be empty.
                    Me.chk019PRINELIN010F020.Text = Me.pdtMngItem.Rows(Me.cmb017PRINELIN010F020.SelectedIndex).Item("DIV1TITLE").ToString()
                    Me.chk023PRINELIN010F020.Text = Me.pdtMngItem.Rows(Me.cmb017PRINELIN010F020.SelectedIndex).Item("DIV2TITLE").ToString()
                    Me.chk033PRINELIN010F020.Text = Me.pdtMngItem.Rows(Me.cmb017PRINELIN010F020.SelectedIndex).Item("DATE1TITLE").ToString()
                    Me.chk037PRINELIN010F020.Text = Me.pdtMngItem.Rows(Me.cmb017PRINELIN010F020.SelectedIndex).Item("DATE2TITLE").ToString()
                    Me.chk078PRINELIN010F020.Text = Me.pdtMngItem.Rows(Me.cmb017PRINELIN010F020.SelectedIndex).Item("BYOREKITITLE_RNM").ToString()

                    ' An empty title means this item does not use the first category. The checkbox
                    ' is cleared before its fields are hidden so that a hidden field does not stay
                    ' checked.
                    If Me.pdtMngItem.Rows(Me.cmb017PRINELIN010F020.SelectedIndex).Item("DIV1TITLE").ToString() = "" Then

                        ' Example: a row with an empty DIV1TITLE hides all seven first-category
                        ' controls (the combo, the text box and the date pair alike), whatever its
                        ' DIV1TEXT_FLG holds.
                        Me.chk019PRINELIN010F020.Checked = False
                        Me.chk019PRINELIN010F020.Visible = False
                        Me.cmb020PRINELIN010F020.Visible = False
                        Me.lbl021PRINELIN010F020.Visible = False
                        Me.txt022PRINELIN010F020.Visible = False

                        Me.dte071PRINELIN010F020.Visible = False
                        Me.lbl072PRINELIN010F020.Visible = False
                        Me.dte073PRINELIN010F020.Visible = False

                    Else
                        ' Only visibility is set on this branch. This handler leaves chk019's
                        ' Checked and Enabled state as it was.
                        Me.chk019PRINELIN010F020.Visible = True
                        ' DIV1TEXT_FLG selects the input style: "1" shows a free-text box, "2"
                        ' shows a date range pair, and any other value shows a combo filled with
                        ' the categories for this item code.
                        If Me.pdtMngItem.Rows(Me.cmb017PRINELIN010F020.SelectedIndex).Item("DIV1TEXT_FLG").ToString() = "1" Then

                            ' Example: a non-empty DIV1TITLE with DIV1TEXT_FLG "1" shows chk019
                            ' and txt022, and hides cmb020, lbl021 and the dte071, lbl072 and
                            ' dte073 range.
                            Me.cmb020PRINELIN010F020.Visible = False
                            Me.lbl021PRINELIN010F020.Visible = False
                            Me.txt022PRINELIN010F020.Visible = True

                            Me.dte071PRINELIN010F020.Visible = False
                            Me.lbl072PRINELIN010F020.Visible = False
                            Me.dte073PRINELIN010F020.Visible = False

                        ElseIf Me.pdtMngItem.Rows(Me.cmb017PRINELIN010F020.SelectedIndex).Item("DIV1TEXT_FLG").ToString() = "2" Then

                            ' With flag "2", the dte071 to dte073 date pair replaces both the
                            ' combo and the text box.
                            Me.cmb020PRINELIN010F020.Visible = False
                            Me.lbl021PRINELIN010F020.Visible = False
                            Me.txt022PRINELIN010F020.Visible = False

                            Me.dte071PRINELIN010F020.Visible = True
                            Me.lbl072PRINELIN010F020.Visible = True
                            Me.dte073PRINELIN010F020.Visible = True

                        Else
                            Me.cmb020PRINELIN010F020.Visible = True
                            Me.lbl021PRINELIN010F020.Visible = True
                            Me.txt022PRINELIN010F020.Visible = False

                            Me.dte071PRINELIN010F020.Visible = False
                            Me.lbl072PRINELIN010F020.Visible = False
                            Me.dte073PRINELIN010F020.Visible = False

                            ' The first-category list is filtered and rebound only in combo mode.
                            ' In text or date mode, cmb020 keeps whatever table it was bound to
                            ' before.
                            Dim w_Div1Table As DataTable
                            w_Div1Table = getTableFromRows(Me.pdtDiv1, _
                                        Me.pdtDiv1.Select(Me.getWhereDiv1(Me.cmb017PRINELIN010F020.Text)))
                            Me.cmb020PRINELIN010F020.DataSource = w_Div1Table
                            Me.cmb020PRINELIN010F020.SelectedIndex = Me.cliCom.getIndexFromDataTable( _
                                                                                w_Div1Table, _
                                                                                FIXED_CD1, 1)

                        End If

                    End If

                    If Me.pdtMngItem.Rows(Me.cmb017PRINELIN010F020.SelectedIndex).Item("DIV2TITLE").ToString() = "" Then

                        ' The same hide-and-uncheck rule as for the first category applies here,
                        ' over cmb024, txt026 and the dte074, lbl075 and dte076 range.
                        Me.chk023PRINELIN010F020.Checked = False
                        Me.chk023PRINELIN010F020.Visible = False
                        Me.cmb024PRINELIN010F020.Visible = False
                        Me.lbl025PRINELIN010F020.Visible = False
                        Me.txt026PRINELIN010F020.Visible = False
                        Me.dte074PRINELIN010F020.Visible = False
                        Me.lbl075PRINELIN010F020.Visible = False
                        Me.dte076PRINELIN010F020.Visible = False

                    Else
                        Me.chk023PRINELIN010F020.Visible = True

                        ' DIV2TEXT_FLG follows the same rule as DIV1TEXT_FLG: "1" shows text, "2"
                        ' shows a date range, and anything else shows a combo of the categories
                        ' for this item code.
                        If Me.pdtMngItem.Rows(Me.cmb017PRINELIN010F020.SelectedIndex).Item("DIV2TEXT_FLG").ToString() = "1" Then

                            Me.cmb024PRINELIN010F020.Visible = False
                            Me.lbl025PRINELIN010F020.Visible = False
                            Me.txt026PRINELIN010F020.Visible = True

                            Me.dte074PRINELIN010F020.Visible = False
                            Me.lbl075PRINELIN010F020.Visible = False
                            Me.dte076PRINELIN010F020.Visible = False
                        ElseIf Me.pdtMngItem.Rows(Me.cmb017PRINELIN010F020.SelectedIndex).Item("DIV2TEXT_FLG").ToString() = "2" Then

                            Me.cmb024PRINELIN010F020.Visible = False
                            Me.lbl025PRINELIN010F020.Visible = False
                            Me.txt026PRINELIN010F020.Visible = False

                            Me.dte074PRINELIN010F020.Visible = True
                            Me.lbl075PRINELIN010F020.Visible = True
                            Me.dte076PRINELIN010F020.Visible = True

                        Else
                            Me.cmb024PRINELIN010F020.Visible = True
                            Me.lbl025PRINELIN010F020.Visible = True
                            Me.txt026PRINELIN010F020.Visible = False

                            Me.dte074PRINELIN010F020.Visible = False
                            Me.lbl075PRINELIN010F020.Visible = False
                            Me.dte076PRINELIN010F020.Visible = False

                            ' As with cmb020, cmb024 is refiltered from pdtDiv2 only in combo
                            ' mode, and otherwise keeps its earlier table.
                            Dim w_Div2Table As DataTable
                            w_Div2Table = getTableFromRows(Me.pdtDiv2, _
                                        Me.pdtDiv2.Select(Me.getWhereDiv2(Me.cmb017PRINELIN010F020.Text)))
                            Me.cmb024PRINELIN010F020.DataSource = w_Div2Table
                            Me.cmb024PRINELIN010F020.SelectedIndex = Me.cliCom.getIndexFromDataTable( _
                                                                                w_Div2Table, _
                                                                                FIXED_CD1, 1)

                        End If
                    End If

                    ' The date conditions have no style flag. A non-empty DATE1TITLE always shows
                    ' the full dte034 to dte036 range.
                    If Me.pdtMngItem.Rows(Me.cmb017PRINELIN010F020.SelectedIndex).Item("DATE1TITLE").ToString() = "" Then

                        Me.chk033PRINELIN010F020.Checked = False
                        Me.chk033PRINELIN010F020.Visible = False
                        Me.dte034PRINELIN010F020.Visible = False
                        Me.lbl035PRINELIN010F020.Visible = False
                        Me.dte036PRINELIN010F020.Visible = False

                    Else
                        Me.chk033PRINELIN010F020.Visible = True
                        Me.dte034PRINELIN010F020.Visible = True
                        Me.lbl035PRINELIN010F020.Visible = True
                        Me.dte036PRINELIN010F020.Visible = True


                    End If
                    ' DATE2TITLE controls the dte038 to dte040 range by the same rule.
                    If Me.pdtMngItem.Rows(Me.cmb017PRINELIN010F020.SelectedIndex).Item("DATE2TITLE").ToString() = "" Then

                        Me.chk037PRINELIN010F020.Checked = False
                        Me.chk037PRINELIN010F020.Visible = False
                        Me.dte038PRINELIN010F020.Visible = False
                        Me.lbl039PRINELIN010F020.Visible = False
                        Me.dte040PRINELIN010F020.Visible = False

                    Else
                        Me.chk037PRINELIN010F020.Visible = True
                        Me.dte038PRINELIN010F020.Visible = True
                        Me.lbl039PRINELIN010F020.Visible = True
                        Me.dte040PRINELIN010F020.Visible = True


                    End If


                    ' This test is the reverse of the title tests. Any value other than "0",
                    ' including an empty one, hides the doctor fields; only "0" shows them.
                    If Me.pdtMngItem.Rows(Me.cmb017PRINELIN010F020.SelectedIndex).Item("DOCTORDSP_FLG").ToString() <> "0" Then
                        ' Example: DOCTORDSP_FLG "1", or an empty value, unchecks the doctor
                        ' checkbox and hides it along with the search button, combo and name
                        ' label. The value "0" shows all four.
                        Me.chk041PRINELIN010F020.Checked = False
                        Me.chk041PRINELIN010F020.Visible = False
                        Me.btn044PRINELIN010F020.Visible = False
                        Me.cmb042PRINELIN010F020.Visible = False
                        Me.lbl043PRINELIN010F020.Visible = False
                    Else
                        Me.chk041PRINELIN010F020.Visible = True
                        Me.btn044PRINELIN010F020.Visible = True
                        Me.cmb042PRINELIN010F020.Visible = True
                        Me.lbl043PRINELIN010F020.Visible = True

                    End If

                    ' A non-empty BYOREKITITLE_RNM shows chk078 together with the masked box
                    ' msk079. An empty one hides both and unchecks chk078.
                    If Me.pdtMngItem.Rows(Me.cmb017PRINELIN010F020.SelectedIndex).Item("BYOREKITITLE_RNM").ToString() = "" Then

                        Me.chk078PRINELIN010F020.Checked = False
                        Me.chk078PRINELIN010F020.Visible = False
                        Me.msk079PRINELIN010F020.Visible = False

                    Else
                        Me.chk078PRINELIN010F020.Visible = True
                        Me.msk079PRINELIN010F020.Visible = True

                    End If


                End If
            Else


                ' With no item selected, the captions go back to their defaults, both category
                ' lists are emptied, and every condition checkbox is unchecked and disabled.
                Me.chk019PRINELIN010F020.Text = DIV1_TEXT
                ' Rows.Clear empties the table that is already bound, so the combo shows no items
                ' without its DataSource being replaced. A combo with no DataSource yet is
                ' skipped.
                If Not Me.cmb020PRINELIN010F020.DataSource Is Nothing Then

                    DirectCast(Me.cmb020PRINELIN010F020.DataSource, DataTable).Rows.Clear()
                End If

                Me.chk023PRINELIN010F020.Text = DIV2_TEXT
                If Not Me.cmb024PRINELIN010F020.DataSource Is Nothing Then


                    DirectCast(Me.cmb024PRINELIN010F020.DataSource, DataTable).Rows.Clear()

                End If
                Me.chk033PRINELIN010F020.Text = DATE1_TEXT
                Me.chk037PRINELIN010F020.Text = DATE2_TEXT

                Me.chk078PRINELIN010F020.Text = BYOREKI_NO_TEXT

                ' chk027 and chk030 are also unchecked and disabled here, although the
                ' selected-item branch never changes them.
                Me.chk019PRINELIN010F020.Checked = False
                Me.chk023PRINELIN010F020.Checked = False
                Me.chk027PRINELIN010F020.Checked = False
                Me.chk030PRINELIN010F020.Checked = False

                Me.chk033PRINELIN010F020.Checked = False

                Me.chk037PRINELIN010F020.Checked = False

                Me.chk041PRINELIN010F020.Checked = False

                Me.chk078PRINELIN010F020.Checked = False

                ' These checkboxes are disabled only on this branch. This handler itself never
                ' sets Enabled back to True.
                Me.chk019PRINELIN010F020.Enabled = False
                Me.chk023PRINELIN010F020.Enabled = False
                Me.chk027PRINELIN010F020.Enabled = False
                Me.chk030PRINELIN010F020.Enabled = False
                Me.chk033PRINELIN010F020.Enabled = False
                Me.chk037PRINELIN010F020.Enabled = False
                Me.chk041PRINELIN010F020.Enabled = False
                Me.chk078PRINELIN010F020.Enabled = False

            End If

        Catch ex As Exception

            Me.ErrorProc(ex, True)

        Finally

            Me.ResumeLayout()

        End Try

    End Sub

    ''' <summary>
    ''' 管理物情報・管理物コード値変更イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmb017PRINELIN010F020_TextUpdate(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                            Handles cmb017PRINELIN010F020.TextUpdate

        ' TextUpdate is raised for user edits to the text, not for changes made from code. Because
        ' TextChanged also reaches the item-code handler, clearing the box by typing runs both
        ' handlers.
        log(XCM.clsSysMst.logLevel.logNML, _
            "cmb017PRINELIN010F020_TextUpdate", "管理物情報　管理物コンボ値変更イベント")

        Try

            ''管理物コードの入力がない場合
            If String.IsNullOrEmpty(Me.cmb017PRINELIN010F020.Text) Then

                ' Only the captions and the two category lists are reset here. Checkbox state and
                ' visibility are left to the item-code handler, whose no-selection branch does the
                ' fuller reset.
                Me.chk019PRINELIN010F020.Text = DIV1_TEXT
                If Not Me.cmb020PRINELIN010F020.DataSource Is Nothing Then

                    DirectCast(Me.cmb020PRINELIN010F020.DataSource, DataTable).Rows.Clear()
                End If

                Me.chk023PRINELIN010F020.Text = DIV2_TEXT
                If Not Me.cmb024PRINELIN010F020.DataSource Is Nothing Then


                    DirectCast(Me.cmb024PRINELIN010F020.DataSource, DataTable).Rows.Clear()

                End If
                Me.chk033PRINELIN010F020.Text = DATE1_TEXT
                Me.chk037PRINELIN010F020.Text = DATE2_TEXT

            End If

        Catch ex As Exception

            Me.ErrorProc(ex, True)

        End Try

    End Sub

    ''' <summary>
    ''' 医師検索ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn044PRINELIN010F020_Click(sender As Object, e As EventArgs) _
                    Handles btn044PRINELIN010F020.Click
        log(XCM.clsSysMst.logLevel.logNML, _
            "btn044PRINELIN010F020_Click", "医師検索ボタンクリックイベント")

        Try
            ''カーソル（砂時計）
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            ''クラスモジュールのスタッフマスタの医師検索を呼出
            Me.cliStaff.dspStaffForm( _
                    Me, _
                    Me.cmb042PRINELIN010F020.Name, _
                    Me.lbl043PRINELIN010F020.Name, _
                    XSP.clsStaff.Enum_DspMode.DSPMODE_SEARCH, _
                    Me.cmb042PRINELIN010F020.DoctorFlg)

        Catch ex As Exception

            Me.ErrorProc(ex, True)
        Finally

            ' The cursor goes back to normal even if the lookup throws.
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

End Class

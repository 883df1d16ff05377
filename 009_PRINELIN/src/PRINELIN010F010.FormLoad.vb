' Prepares the form when it loads. It creates the helper objects that the rest of the class reads
' through fields, and runs the start-up checks. It then loads the master lists through one
' database connection and applies saved or default column layouts to the detail grids. It binds
' every tab's combo boxes, mostly to copies of a few shared tables, and shows or hides the
' optional free-item controls according to their captions. It finishes with the tab-change
' handler, sort setup, drop-down widths, and hiding of columns. Loading stops early if
' setStartStatus returns False or the managed-item list is empty. Any exception is passed to
' ErrorProc and the form is closed.
Partial Public Class PRINELIN010F010
    Inherits PRINELIN000F010

#Region "メソッド(イベント)"

    '''----------------------------------------------------------------------------
    ''' <summary>
    '''     フォームロードイベント</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' <history>
    ''' <para>2009.07.10 新規作成</para>
    ''' <para>Create 2014.06.24 関数ローカル化</para>
    ''' </history>
    '''----------------------------------------------------------------------------
    Private Sub PRINELIN010F010_Load(ByVal sender As Object, ByVal e As EventArgs)
        ' Writes a normal-level log entry naming this handler before any other work, so a later
        ' failure can be placed after load began.
        log(XCM.clsSysMst.logLevel.logNML, "PRINELIN010F010_Load", "フォームを開くイベント")
        ' Declared outside the Try so that the Finally block can release it on every path,
        ' including the early Exit Sub returns and the Catch path.
        Dim cliGridStyle As XSP.clsGridStyle = Nothing
        Try
            '### 2009.06.23 変更 開始 ##################################################################################
            cliGridStyle = New XSP.clsGridStyle

            ' The helper objects and work lists below are stored in fields and are created before
            ' any of the loads further down that call them; all of them are replaced with new
            ' instances on each load.
            cliPRINELIN010F020 = New clsPRINELIN010F020

            '追加データ
            retArData = New ArrayList
            ' These index and row work lists start empty here, so the row-selection bookkeeping
            ' begins from nothing each time the form loads.
            csMngStatusIndex = New ArrayList            '管理区分インデックスワーク
            csMngStatus = New ArrayList                 '管理区分ワーク
            csRowIndex = New ArrayList                  '行インデックスワーク
            csRowEnabled = New ArrayList                '行選択ワーク
            csRowDisabled = New ArrayList               '行非選択ワーク

            ' cliPRINELIN_MNGITEM and cliMngItem are separate instances of the same class, as are
            ' cliMngItemMngStatus and cliStatus; in this handler only cliMngItem and
            ' cliMngItemMngStatus are called.
            cliPRINELIN_MNGITEM = New XSP.clsLTM_MNGITEM
            SpecialItems = New ArrayList  '特殊処理項目 
            cliCom = New XSP.clsCom
            cliMngItem = New XSP.clsLTM_MNGITEM
            cliXTMStaff = New XSP.clsXTM_STAFF
            cliStaff = New XSP.clsStaff
            cliLFI = New XSP.clsLTM_LENDFREEITEM
            cliLendCmb = New XSP.clsLTM_LENDCMB
            cliMngItemMngStatus = New XSP.clsLTM_MNGITEMMNGSTATUS
            cliLendAim = New XSP.clsLTM_LENDAIM
            cliMngItemLct = New XSP.clsLTM_MNGITEMLCT
            cliStatus = New XSP.clsLTM_MNGITEMMNGSTATUS
            cliKeepLct = New XSP.clsLTM_MNGITEMKEEPLCT
            'Div1項目用クラス
            cliDiv1 = New XSP.clsLTM_DIV1
            'Div2項目用クラス
            cliDiv2 = New XSP.clsLTM_DIV2
            cliBasicInfo = New XCM.clsXTI_BASICINFO
            cliMngItemInfo = New XSP.clsLTI_MNGITEMINFO
            ' cliBmp has to exist before the button image assignments below, which all call it.
            cliBmp = New XCM.clsBmp
            cliXTM_ITMSEL_LIST = New XSP.clsXTM_ITMSEL_LIST

            ' 20130530 追加 開始
            cliComboCom = New XSP.clsComboCom
            ' cliComboCom supplies the doctor and staff tables that are read inside the database
            ' block further down.
            cliGridSort = New XSP.clsGridSort
            ' 20130530 追加 終了

            '### 2009.06.23 変更 終了 ##################################################################################

            btn070PRINELIN010F010.Image = cliBmp.getBmp(XCM.clsBmp.Enum_BmpType.btn_Close)       '閉じるボタン
            ' Each button gets its icon from cliBmp by type (close, cancel or question), matching
            ' the caption noted beside it.
            btn071PRINELIN010F010.Image = cliBmp.getBmp(XCM.clsBmp.Enum_BmpType.btn_Cancel)      'キャンセルボタン
            btn152PRINELIN010F010.Image = cliBmp.getBmp(XCM.clsBmp.Enum_BmpType.btn_Cancel)      'キャンセルボタン
            btn150PRINELIN010F010.Image = cliBmp.getBmp(XCM.clsBmp.Enum_BmpType.btn_Cancel)      'キャンセルボタン
            btn149PRINELIN010F010.Image = cliBmp.getBmp(XCM.clsBmp.Enum_BmpType.btn_Close)       '閉じるボタン
            btn148PRINELIN010F010.Image = cliBmp.getBmp(XCM.clsBmp.Enum_BmpType.btn_Qst)         '質問ボタン
            btn142PRINELIN010F010.Image = cliBmp.getBmp(XCM.clsBmp.Enum_BmpType.btn_Close)       '閉じるボタン
            btn143PRINELIN010F010.Image = cliBmp.getBmp(XCM.clsBmp.Enum_BmpType.btn_Cancel)      'キャンセルボタン
            btn194PRINELIN010F010.Image = cliBmp.getBmp(XCM.clsBmp.Enum_BmpType.btn_Close)       '閉じるボタン
            btn195PRINELIN010F010.Image = cliBmp.getBmp(XCM.clsBmp.Enum_BmpType.btn_Cancel)      'キャンセルボタン
            btn272PRINELIN010F010.Image = cliBmp.getBmp(XCM.clsBmp.Enum_BmpType.btn_Close)       '閉じるボタン
            btn273PRINELIN010F010.Image = cliBmp.getBmp(XCM.clsBmp.Enum_BmpType.btn_Cancel)      'キャンセルボタン
            btn345PRINELIN010F010.Image = cliBmp.getBmp(XCM.clsBmp.Enum_BmpType.btn_Cancel)      'キャンセルボタン
            btn342PRINELIN010F010.Image = cliBmp.getBmp(XCM.clsBmp.Enum_BmpType.btn_Close)       '閉じるボタン
            btn343PRINELIN010F010.Image = cliBmp.getBmp(XCM.clsBmp.Enum_BmpType.btn_Cancel)      'キャンセルボタン
            btn341PRINELIN010F010.Image = cliBmp.getBmp(XCM.clsBmp.Enum_BmpType.btn_Qst)         '質問ボタン
            btn335PRINELIN010F010.Image = cliBmp.getBmp(XCM.clsBmp.Enum_BmpType.btn_Close)       '閉じるボタン
            btn336PRINELIN010F010.Image = cliBmp.getBmp(XCM.clsBmp.Enum_BmpType.btn_Cancel)      'キャンセルボタン

            ' This last close and cancel pair gets its icons the same way as the group above.
            btn482PRINELIN010F010.Image = cliBmp.getBmp(XCM.clsBmp.Enum_BmpType.btn_Close)       '閉じるボタン
            btn483PRINELIN010F010.Image = cliBmp.getBmp(XCM.clsBmp.Enum_BmpType.btn_Cancel)      'キャンセルボタン

            '初期処理
            If setStartStatus(True) = False Then
                ' Reached only when setStartStatus returns False; if piSearch_No is positive, the
                ' owner form is told that the operation was cancelled before this form closes, and
                ' with zero or a negative value the owner is not touched. If the owner is not an
                ' XCM.frmBase, the cast throws and the Catch block closes the form instead.
                If piSearch_No > 0 Then
                    CType(Me.Owner, XCM.frmBase).setCancelFlg(True)
                End If
                '専用クラス閉定
                closeForm()
                ' Leaving from inside the Try still runs the Finally block, so cliGridStyle is
                ' released on this path too.
                Exit Sub
            End If

            ' pbExclusive becomes True only once the start-up checks have passed.
            pbExclusive = True

            '### 2009.06.23 変更 開始 ##################################################################################
            pdtMngItem = cliMngItem.getMngItemList
            '管理項目が0件の場合は再度選択させる。
            If pdtMngItem.Rows.Count <= 0 Then
                ' With no managed items, only pMngItmNone is set and the handler returns. No
                ' combo, grid or date is set up and the form is not closed here, so whatever reads
                ' pMngItmNone decides what happens next.
                pMngItmNone = True
                ' The Finally block still runs after this return.
                Exit Sub
            End If
            ' Stores what cliCom.getIndexFromDataTable returns for pdtMngItem with column
            ' CL_FIXED_CD1 and value 1; it is computed from the same table that is later bound to
            ' cmb006 and copied to other combos.
            piDef_MngItemIndex = cliCom.getIndexFromDataTable(pdtMngItem, CL_FIXED_CD1, 1)
            ' Every database read in this handler shares this one connection, and Using disposes
            ' it at End Using, including when an exception leaves the block early. Any call that
            ' needs db must therefore stay inside this block.
            Using db As New XCM.clsDB(XCM.clsSysMst.ctlConfigData, False)
                '泌尿器科医師コンボボックス(開始)
                pdtDoctor = cliComboCom.getCombo(db, XSP.clsComboCom.Enum_ComboType.Doctor)

                '泌尿器科医師コンボボックス(終了)
                '### 2011.01.10 変更 開始 #################################################################################
                pdtStaff = cliComboCom.getCombo(db, XSP.clsComboCom.Enum_ComboType.STAFF)
                'スタッフコンボボックス(終了)
                '### 2011.01.10 変更 開始 #################################################################################
                'フリー項目リストの取得
                pdtLendFreeItem = cliLFI.getLendFreeItem(db)

                ' The tables fetched with 3 and 4 later feed the lending account and lending
                ' account department combos on both the basic information and lending tabs.
                ' pdtLendCmb holds the full list.
                pdtLendCmb3 = cliLendCmb.getLendCmbList(db, "XX", 3)
                pdtLendCmb4 = cliLendCmb.getLendCmbList(db, "XX", 4)
                pdtLendCmb = cliLendCmb.getAll_LendCmb(db)
                pdtMngStatus = cliMngItemMngStatus.getMngItemMngStatusAllList(db)

                'Div1項目
                pdtDiv1 = cliDiv1.getDiv1ListAll(db)
                'Div2項目
                pdtDiv2 = cliDiv2.getDiv2ListAll(db)

                pdtKeepLct = cliKeepLct.getMngKeepLctListAll(db)
                ' getMngItemRetValue receives the shared connection, so it has to stay inside the
                ' Using block.
                phtMngItemRetValue = getMngItemRetValue(db)

                '### 2011.01.05 追加 開始 #################################################################################
                cliGridStyle.setGridHeight(dgv063PRINELIN010F010)    '貸出明細
                ' Seven grids get their row height from cliGridStyle. dgv386 gets only this height
                ' setting and is not passed to setGridStyle below.
                cliGridStyle.setGridHeight(dgv386PRINELIN010F010)    '貸出中明細
                cliGridStyle.setGridHeight(dgv104PRINELIN010F010)    '貸出中明細
                cliGridStyle.setGridHeight(dgv178PRINELIN010F010)    '返却中明細
                cliGridStyle.setGridHeight(dgv220PRINELIN010F010)    '受領明細
                cliGridStyle.setGridHeight(dgv297PRINELIN010F010)    '更新対象
                cliGridStyle.setGridHeight(dgv420PRINELIN010F010)    '受領中明細

                ' setGridStyle is applied to six grids, each after its height has been set above.
                setGridStyle(dgv063PRINELIN010F010)
                setGridStyle(dgv104PRINELIN010F010)
                setGridStyle(dgv178PRINELIN010F010)
                setGridStyle(dgv220PRINELIN010F010)
                setGridStyle(dgv297PRINELIN010F010)
                setGridStyle(dgv420PRINELIN010F010)
                '### 2011.01.05 追加 終了 #################################################################################

                '列選択情報の取得
                arXTM_ITEMLIST_AddMeisai = cliXTM_ITMSEL_LIST.getDispDefaultClm(db, Me.Name, Me.dgv063PRINELIN010F010.Name)
                ' getDispDefaultClm reads the default column list for this form and grid by name,
                ' and getDispClm reads the list saved for _userID; the Select below treats Nothing
                ' as having no list.
                arXTM_SELECTLIST_AddMeisai = cliXTM_ITMSEL_LIST.getDispClm(db, Me.Name, Me.dgv063PRINELIN010F010.Name, _userID)

                ' Select Case True takes the first branch whose condition holds. A layout saved
                ' for the user wins; otherwise the default list is used; if both are Nothing, the
                ' grid keeps its designed columns. For example, a user with no saved layout but
                ' with a default list gets the default columns.
                Select Case True
                    '選択リストの情報を初期表示
                    Case (Not arXTM_SELECTLIST_AddMeisai Is Nothing)
                        cliXTM_ITMSEL_LIST.setDispClm(dgv063PRINELIN010F010, arXTM_SELECTLIST_AddMeisai)
                        '選択リストが無ければ、項目リストを初期表示
                    Case (Not arXTM_ITEMLIST_AddMeisai Is Nothing)
                        cliXTM_ITMSEL_LIST.setDispClm(dgv063PRINELIN010F010, arXTM_ITEMLIST_AddMeisai)
                        '項目リストも無し
                    Case Else
                        '処理無し
                End Select

                '受領中明細項目設定
                '列選択情報の取得
                arXTM_ITEMLIST_Rcv = cliXTM_ITMSEL_LIST.getDispDefaultClm(db, Me.Name, Me.dgv420PRINELIN010F010.Name)
                ' The receiving grid gets the same user-then-default precedence as the grid above.
                arXTM_SELECTLIST_Rcv = cliXTM_ITMSEL_LIST.getDispClm(db, Me.Name, Me.dgv420PRINELIN010F010.Name, _userID)

                ' After whichever layout is applied, the trash-can column is moved to the last
                ' display position, so a saved layout cannot leave it anywhere else. For example,
                ' with 12 columns it gets DisplayIndex 11.
                Select Case True
                    '選択リストの情報を初期表示
                    Case (Not arXTM_SELECTLIST_Rcv Is Nothing)
                        cliXTM_ITMSEL_LIST.setDispClm(dgv420PRINELIN010F010, arXTM_SELECTLIST_Rcv)
                        '選択リストが無ければ、項目リストを初期表示
                    Case (Not arXTM_ITEMLIST_Rcv Is Nothing)
                        cliXTM_ITMSEL_LIST.setDispClm(dgv420PRINELIN010F010, arXTM_ITEMLIST_Rcv)
                        '項目リストも無し
                    Case Else
                        '処理無し
                End Select
                'ごみ箱列見えない
                dgv420PRINELIN010F010.Columns(COL_RECV_TRUSHCAN).DisplayIndex = dgv420PRINELIN010F010.Columns.Count - 1

                '貸出中明細項目設定
                '列選択情報の取得
                arXTM_ITEMLIST_Lend = cliXTM_ITMSEL_LIST.getDispDefaultClm(db, Me.Name, Me.dgv104PRINELIN010F010.Name)
                ' The lending grid follows the same precedence, and its trash-can column is then
                ' moved to the end in the same way.
                arXTM_SELECTLIST_Lend = cliXTM_ITMSEL_LIST.getDispClm(db, Me.Name, Me.dgv104PRINELIN010F010.Name, _userID)

                Select Case True
                    '選択リストの情報を初期表示
                    Case (Not arXTM_SELECTLIST_Lend Is Nothing)
                        cliXTM_ITMSEL_LIST.setDispClm(dgv104PRINELIN010F010, arXTM_SELECTLIST_Lend)
                        '選択リストが無ければ、項目リストを初期表示
                    Case (Not arXTM_ITEMLIST_Lend Is Nothing)
                        cliXTM_ITMSEL_LIST.setDispClm(dgv104PRINELIN010F010, arXTM_ITEMLIST_Lend)
                        '項目リストも無し
                    Case Else
                        '処理無し
                End Select
                '20110105Upd 開始
                'ごみ箱列見えない
                dgv104PRINELIN010F010.Columns(COL_LEND_TRUSHCAN).DisplayIndex = dgv104PRINELIN010F010.Columns.Count - 1
                '20110105Upd 終了

                '更新対象項目設定
                '列選択情報の取得
                arXTM_ITEMLIST_Upd = cliXTM_ITMSEL_LIST.getDispDefaultClm(db, Me.Name, Me.dgv220PRINELIN010F010.Name)
                ' The update grid follows the same precedence and the same trash-can step. dgv063
                ' is the only grid configured here that has no such step.
                arXTM_SELECTLIST_Upd = cliXTM_ITMSEL_LIST.getDispClm(db, Me.Name, Me.dgv220PRINELIN010F010.Name, _userID)

                Select Case True
                    '選択リストの情報を初期表示
                    Case (Not arXTM_SELECTLIST_Upd Is Nothing)
                        cliXTM_ITMSEL_LIST.setDispClm(dgv220PRINELIN010F010, arXTM_SELECTLIST_Upd)
                        '選択リストが無ければ、項目リストを初期表示
                    Case (Not arXTM_ITEMLIST_Upd Is Nothing)
                        cliXTM_ITMSEL_LIST.setDispClm(dgv220PRINELIN010F010, arXTM_ITEMLIST_Upd)
                        '項目リストも無し
                    Case Else
                        '処理無し
                End Select
                'ごみ箱列見えない
                dgv220PRINELIN010F010.Columns(COL_MUPD_TRUSHCAN).DisplayIndex = dgv220PRINELIN010F010.Columns.Count - 1
            End Using
            '### 2009.06.23 変更 終了 ##################################################################################

            'カレントの貸出券コード使用フラグ
            pUseLendBarcode = CType(XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.UseLendBarcode), XCM.clsConst.Enum_UseLendBarcode)

            'カレントの貸出券発行ボタン表示フラグ
            pDspLendBarcodePrint = CType(XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.DspLendBarcodePrint), XCM.clsConst.Enum_DspLendBarcodePrint)

            '貸出券使用フラグ、貸出券発行ボタン表示フラグ
            If pUseLendBarcode = XCM.clsConst.Enum_UseLendBarcode.使用する Then
                'リードの顕示化
                rdo394PRINELIN010F010.Visible = True
                ' All four radio buttons share one visibility, which depends only on the
                ' UseLendBarcode setting read just above.
                rdo395PRINELIN010F010.Visible = True
                rdo396PRINELIN010F010.Visible = True
                rdo397PRINELIN010F010.Visible = True
            Else
                'リードの不可視化
                rdo394PRINELIN010F010.Visible = False
                rdo395PRINELIN010F010.Visible = False
                rdo396PRINELIN010F010.Visible = False
                rdo397PRINELIN010F010.Visible = False
            End If

            ' Setting a combo's DataSource raises its selection events. pbCheckSkip is True only
            ' while cmb006 is being bound and is reset immediately afterwards, so code that reads
            ' the flag during those events sees True.
            pbCheckSkip = True

            cmb006PRINELIN010F010.DataSource = pdtMngItem    '管理項目帳票名コンボボックス
            pbCheckSkip = False

            cmb036PRINELIN010F010.DataSource = pdtDoctor     '泌尿器科医師コンボボックス
            cmb050PRINELIN010F010.DataSource = pdtStaff      'スタッフコンボボックス
            ' Preselects the logged-in user, by _userID, in the staff combo after it has been
            ' bound; setting the value before binding would have nothing to select.
            cliCom.setComboValue(cmb050PRINELIN010F010, _userID)
            ' The date controls take today's date as a "yyyy/MM/dd" string, and each tab sets its
            ' own date control the same way.
            dte046PRINELIN010F010.DateValue = Now.ToString("yyyy/MM/dd")

            ' Cleared so that the add-details step counts as not yet run when the form opens.
            pbAddMeisaiExecuted = False

            ' These two radio buttons stay usable but are skipped when tabbing through the form.
            rdo055PRINELIN010F010.TabStop = False
            rdo056PRINELIN010F010.TabStop = False

            ' The print button needs both settings. For example, with UseLendBarcode set to 使用する
            ' but DspLendBarcodePrint not set to 表示する, the button stays hidden.
            If pUseLendBarcode = XCM.clsConst.Enum_UseLendBarcode.使用する AndAlso _
                    pDspLendBarcodePrint = XCM.clsConst.Enum_DspLendBarcodePrint.表示する Then
                btn398PRINELIN010F010.Visible = True
            Else
                btn398PRINELIN010F010.Visible = False
            End If

            ' Records the receiving grid's height after setGridHeight has run, so the value
            ' reflects the adjusted height.
            pDgv420Height = dgv420PRINELIN010F010.Height

            '2011.01.19 追加 検品タブのcmb管理項目帳票 ↑ ↓
            '               pdtMngItemをコピーしてコンボに設定する
            Dim dt2agh As DataTable
            ' Each combo gets its own copy of the shared table. Combos bound to the same DataTable
            ' share one binding position, so choosing an item in one would change the others.
            dt2agh = Me.pdtMngItem.Copy
            cmb403PRINELIN010F010.DataSource = dt2agh
            '2011.01.19 追加 検品タブのcmb管理項目帳票 ↑ ↓

            '検品の泌尿器科医師コンボに
            '泌尿器科医師コンボボックスを検品コンボにもコピーする
            Dim dt3ash As DataTable = Me.pdtDoctor.Copy
            cmb442PRINELIN010F010.DataSource = dt3ash
            dte452PRINELIN010F010.DateValue = Now.ToString("yyyy/MM/dd")
            '検品日の設定    ↓

            '検品のスタッフコンボに
            Dim dt4ash As DataTable = Me.pdtStaff.Copy
            cmb456PRINELIN010F010.DataSource = dt4ash
            cliCom.setComboValue(cmb456PRINELIN010F010, _userID)
            dte462PRINELIN010F010.DateValue = Now.ToString("yyyy/MM/dd")
            '検品取消スタッフに
            Dim dt5ash As DataTable = Me.pdtStaff.Copy
            cmb464PRINELIN010F010.DataSource = dt5ash
            cliCom.setComboValue(cmb464PRINELIN010F010, _userID)

            ' Each detail grid gets one updDisplayCount call after its tab's combos are set,
            ' passing that grid's selected column and two labels; the lending, return, update and
            ' lending-update grids follow below.
            updDisplayCount(COL_RECV_SELECTED, dgv420PRINELIN010F010, lbl416PRINELIN010F010, lbl418PRINELIN010F010)

            '基本情報タブ
            '検品の管理項目帳票名コンボに
            Dim dt6ash As DataTable = Me.pdtMngItem.Copy
            cmb079PRINELIN010F010.DataSource = dt6ash
            '検品日の設定
            dte118PRINELIN010F010.DateValue = Now.ToString("yyyy/MM/dd")
            '担当薬剤師コンボ
            Dim dt7ash As DataTable = Me.pdtStaff.Copy
            cmb126PRINELIN010F010.DataSource = dt7ash
            '検品登録スタッフに
            Dim dt8ash As DataTable = Me.pdtStaff.Copy
            cmb129PRINELIN010F010.DataSource = dt8ash
            '検品取消スタッフに
            Dim dt9ash As DataTable = Me.pdtStaff.Copy
            cmb136PRINELIN010F010.DataSource = dt9ash
            ' setComboValue runs only when a table is bound. The same guard appears for cmb185 and
            ' cmb329.
            If Not cmb136PRINELIN010F010.DataSource Is Nothing Then
                cliCom.setComboValue(cmb136PRINELIN010F010, _userID)
            End If

            '貸出目的
            '基本情報タブの貸出目的を設定する
            pdtLendAim = cliLendAim.getLendAimList()
            cmb106PRINELIN010F010.DataSource = pdtLendAim
            ' The expected return date is derived from the date in dte118 and the purpose selected
            ' in cmb106, using pdtLendAim. It therefore has to come after both the date and
            ' cmb106's binding above; moving it earlier would compute from an empty selection.
            dte120PRINELIN010F010.DateValue = calcEexpectBack_DT(dte118PRINELIN010F010, cmb106PRINELIN010F010, pdtLendAim)

            '配置状況を設定する  ↓
            '管理項目配置マスタ全件返却
            pdtMngItemLct = cliMngItemLct.getAll_MngLct()
            'コンボデータセット
            cmb109PRINELIN010F010.DataSource = pdtMngItemLct
            '貸出会計
            cmb112PRINELIN010F010.DataSource = pdtLendCmb3
            '貸出会計診療科
            cmb115PRINELIN010F010.DataSource = pdtLendCmb4

            ' Only the first row of pdtLendFreeItem supplies captions. A database null becomes an
            ' empty string through ToString, so a missing title behaves like no row at all.
            If pdtLendFreeItem.Rows.Count > 0 Then
                '貸出フリー項目ラベルを表示する
                lbl111PRINELIN010F010.Text = pdtLendFreeItem.Rows(0)("LENDCMB1TITLE_NM").ToString
                lbl114PRINELIN010F010.Text = pdtLendFreeItem.Rows(0)("LENDCMB2TITLE_NM").ToString
                lbl121PRINELIN010F010.Text = pdtLendFreeItem.Rows(0)("LENDTEXT1TITLE_NM").ToString
                lbl123PRINELIN010F010.Text = pdtLendFreeItem.Rows(0)("LENDTEXT2TITLE_NM").ToString
                chk131PRINELIN010F010.Text = pdtLendFreeItem.Rows(0)("LENDCHK1TITLE_NM").ToString
                chk132PRINELIN010F010.Text = pdtLendFreeItem.Rows(0)("LENDCHK2TITLE_NM").ToString
            Else
                '貸出フリー項目ラベル、テキストボックス、チェックボックスを表示しない
                lbl111PRINELIN010F010.Text = ""
                lbl114PRINELIN010F010.Text = ""
                lbl121PRINELIN010F010.Text = ""
                txt122PRINELIN010F010.Text = ""
                lbl123PRINELIN010F010.Text = ""
                txt124PRINELIN010F010.Text = ""
                chk131PRINELIN010F010.Text = ""
                chk131PRINELIN010F010.Checked = False
                chk132PRINELIN010F010.Text = ""
                chk132PRINELIN010F010.Checked = False
            End If

            ' 20130530 変更 開始
            If String.IsNullOrEmpty(lbl111PRINELIN010F010.Text) Then
                ' 20130530 変更 終了 
                lbl111PRINELIN010F010.Visible = False
                ' Each caption decides the visibility of its own group. For example, an empty
                ' LENDCMB1TITLE_NM hides lbl111, cmb112 and lbl113, even when the free-item row
                ' exists.
                cmb112PRINELIN010F010.Visible = False
                lbl113PRINELIN010F010.Visible = False
            Else
                lbl111PRINELIN010F010.Visible = True
                cmb112PRINELIN010F010.Visible = True
                lbl113PRINELIN010F010.Visible = True
            End If

            ' 20130530 変更 開始
            If String.IsNullOrEmpty(lbl114PRINELIN010F010.Text) Then
                ' 20130530 変更 終了 
                lbl114PRINELIN010F010.Visible = False
                cmb115PRINELIN010F010.Visible = False
                lbl116PRINELIN010F010.Visible = False
            Else
                lbl114PRINELIN010F010.Visible = True
                cmb115PRINELIN010F010.Visible = True
                lbl116PRINELIN010F010.Visible = True
            End If

            ' 20130530 変更 開始
            If String.IsNullOrEmpty(lbl121PRINELIN010F010.Text) Then
                ' 20130530 変更 終了 
                lbl121PRINELIN010F010.Visible = False
                ' A text free item shows its label and text box together, or hides both.
                txt122PRINELIN010F010.Visible = False
            Else
                lbl121PRINELIN010F010.Visible = True
                txt122PRINELIN010F010.Visible = True
            End If

            ' 20130530 変更 開始
            If String.IsNullOrEmpty(lbl123PRINELIN010F010.Text) Then
                ' 20130530 変更 終了 
                lbl123PRINELIN010F010.Visible = False
                txt124PRINELIN010F010.Visible = False
            Else
                lbl123PRINELIN010F010.Visible = True
                txt124PRINELIN010F010.Visible = True
            End If

            ' 20130530 変更 開始
            If String.IsNullOrEmpty(chk131PRINELIN010F010.Text) Then
                ' 20130530 変更 終了 
                chk131PRINELIN010F010.Visible = False
            Else
                ' A check free item has no separate label, so its own text alone decides whether
                ' it is shown.
                chk131PRINELIN010F010.Visible = True
            End If

            ' 20130530 変更 開始
            If String.IsNullOrEmpty(chk132PRINELIN010F010.Text) Then
                ' 20130530 変更 終了 
                chk132PRINELIN010F010.Visible = False
            Else
                chk132PRINELIN010F010.Visible = True
            End If
            '配置状況を設定する  ↑

            updDisplayCount(COL_LEND_SELECTED, dgv104PRINELIN010F010, lbl100PRINELIN010F010, lbl102PRINELIN010F010)

            '返却タブの返却者コンボに
            Dim dt1agh As DataTable = Me.pdtStaff.Copy
            ' The return tab's staff combos get separate copies of pdtStaff. Only the recorder
            ' combo, cmb185, is preset to the current user.
            cmb182PRINELIN010F010.DataSource = dt1agh

            Dim dt10ash As DataTable = Me.pdtStaff.Copy
            '返却記録者に
            cmb185PRINELIN010F010.DataSource = dt10ash
            If Not cmb185PRINELIN010F010.DataSource Is Nothing Then
                cliCom.setComboValue(cmb185PRINELIN010F010, _userID)
            End If
            dte180PRINELIN010F010.DateValue = Now.ToString("yyyy/MM/dd")
            ' chgVisibleSearchItemBack runs after the return tab's combos and date have been set.
            chgVisibleSearchItemBack()

            updDisplayCount(COL_BACK_SELECTED, dgv178PRINELIN010F010, lbl174PRINELIN010F010, lbl176PRINELIN010F010)

            '更新タブの検品の管理項目帳票名コンボに
            Dim dt11ash As DataTable = Me.pdtMngItem.Copy
            ' The update tab's combos are bound to copies but are not preset to any value.
            cmb204PRINELIN010F010.DataSource = dt11ash

            '泌尿器科医師コンボボックスを検品コンボにもコピーする
            '更新タブの検品の泌尿器科医師コンボに
            Dim dt12ash As DataTable = Me.pdtDoctor.Copy
            cmb235PRINELIN010F010.DataSource = dt12ash

            '更新タブの検品のスタッフコンボに
            Dim dt14ash As DataTable = Me.pdtStaff.Copy
            cmb242PRINELIN010F010.DataSource = dt14ash

            updDisplayCount(COL_MUPD_SELECTED, dgv220PRINELIN010F010, lbl216PRINELIN010F010, lbl218PRINELIN010F010)

            '貸出タブ開始
            Dim dtLL3 As DataTable = Me.pdtLendAim.Copy
            ' The lending tab reuses copies of the purpose, location and account tables loaded for
            ' the basic information tab, so those tables must be filled before this point.
            cmb299PRINELIN010F010.DataSource = dtLL3

            ' pstrLct_Cd_Require holds the raw environment value as returned by getEnv;
            ' pstrBorrower_Cd_Require below is read the same way.
            pstrLct_Cd_Require = XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.LctListRequired)
            '配置場所
            Dim dtLL4 As DataTable = Me.pdtMngItemLct.Copy
            cmb302PRINELIN010F010.DataSource = dtLL4

            '貸出会計
            Dim dtLL5 As DataTable = Me.pdtLendCmb3.Copy
            cmb305PRINELIN010F010.DataSource = dtLL5

            '貸出会計診療科
            Dim dtLL6 As DataTable = Me.pdtLendCmb4.Copy
            cmb308PRINELIN010F010.DataSource = dtLL6

            '借受者の必須チェックを設定
            pstrBorrower_Cd_Require = XCM.clsSysMst.ctlEnvData.getEnv(XCM.datEnv.Enum_ENV.BorrowerListRequired)

            '担当薬剤師
            Dim dtLL8 As DataTable = Me.pdtStaff.Copy
            cmb319PRINELIN010F010.DataSource = dtLL8

            '貸出者
            Dim dtLL9 As DataTable = Me.pdtStaff.Copy
            cmb322PRINELIN010F010.DataSource = dtLL9

            '借受者
            Dim dtLL10 As DataTable = Me.pdtStaff.Copy
            cmb329PRINELIN010F010.DataSource = dtLL10

            '貸出日
            dte311PRINELIN010F010.DateValue = Now.ToString("yyyy/MM/dd")

            ' Of the three staff combos on the lending tab, only the borrower combo, cmb329, is
            ' preset to the current user.
            If Not cmb329PRINELIN010F010.DataSource Is Nothing Then
                cliCom.setComboValue(cmb329PRINELIN010F010, _userID)
            End If

            '貸出タブのフリー項目ラベルを設定する
            '貸出フリー項目が登録されている場合（存在しないのはあり得ないが）
            If pdtLendFreeItem.Rows.Count > 0 Then
                '貸出フリー項目ラベルを表示する
                lbl304PRINELIN010F010.Text = pdtLendFreeItem.Rows(0)("LENDCMB1TITLE_NM").ToString
                ' The lending tab repeats the caption handling of the basic information tab for
                ' its own controls. Both sets read the same first row, so the two tabs show the
                ' same free items.
                lbl307PRINELIN010F010.Text = pdtLendFreeItem.Rows(0)("LENDCMB2TITLE_NM").ToString
                lbl314PRINELIN010F010.Text = pdtLendFreeItem.Rows(0)("LENDTEXT1TITLE_NM").ToString
                lbl316PRINELIN010F010.Text = pdtLendFreeItem.Rows(0)("LENDTEXT2TITLE_NM").ToString
                chk324PRINELIN010F010.Text = pdtLendFreeItem.Rows(0)("LENDCHK1TITLE_NM").ToString
                chk325PRINELIN010F010.Text = pdtLendFreeItem.Rows(0)("LENDCHK2TITLE_NM").ToString
            Else
                '貸出フリー項目ラベル、テキストボックス、チェックボックスを表示しない
                lbl304PRINELIN010F010.Text = ""
                lbl307PRINELIN010F010.Text = ""
                lbl314PRINELIN010F010.Text = ""
                txt315PRINELIN010F010.Text = ""
                lbl316PRINELIN010F010.Text = ""
                txt317PRINELIN010F010.Text = ""
                chk324PRINELIN010F010.Text = ""
                chk324PRINELIN010F010.Checked = False
                chk325PRINELIN010F010.Text = ""
                chk325PRINELIN010F010.Checked = False
            End If

            ' The visibility rule is the same as above: an empty caption hides its label, its
            ' combo and the trailing label.
            If String.IsNullOrEmpty(lbl304PRINELIN010F010.Text) Then
                lbl304PRINELIN010F010.Visible = False
                cmb305PRINELIN010F010.Visible = False
                lbl306PRINELIN010F010.Visible = False
            Else
                lbl304PRINELIN010F010.Visible = True
                cmb305PRINELIN010F010.Visible = True
                lbl306PRINELIN010F010.Visible = True
            End If

            If String.IsNullOrEmpty(lbl307PRINELIN010F010.Text) Then
                lbl307PRINELIN010F010.Visible = False
                cmb308PRINELIN010F010.Visible = False
                lbl309PRINELIN010F010.Visible = False
            Else
                lbl307PRINELIN010F010.Visible = True
                cmb308PRINELIN010F010.Visible = True
                lbl309PRINELIN010F010.Visible = True
            End If

            ' For example, an empty LENDTEXT1TITLE_NM hides both lbl314 and txt315.
            If String.IsNullOrEmpty(lbl314PRINELIN010F010.Text) Then
                lbl314PRINELIN010F010.Visible = False
                txt315PRINELIN010F010.Visible = False
            Else
                lbl314PRINELIN010F010.Visible = True
                txt315PRINELIN010F010.Visible = True
            End If

            If String.IsNullOrEmpty(lbl316PRINELIN010F010.Text) Then
                lbl316PRINELIN010F010.Visible = False
                txt317PRINELIN010F010.Visible = False
            Else
                lbl316PRINELIN010F010.Visible = True
                txt317PRINELIN010F010.Visible = True
            End If

            If String.IsNullOrEmpty(chk324PRINELIN010F010.Text) Then
                chk324PRINELIN010F010.Visible = False
            Else
                chk324PRINELIN010F010.Visible = True
            End If

            If String.IsNullOrEmpty(chk325PRINELIN010F010.Text) Then
                chk325PRINELIN010F010.Visible = False
            Else
                chk325PRINELIN010F010.Visible = True
            End If
            ' chgVisibleSearchItemLendUpd runs before the count update and before the tab-change
            ' handler call below.
            chgVisibleSearchItemLendUpd()
            updDisplayCount(COL_LUPD_SELECTED, dgv297PRINELIN010F010, lbl293PRINELIN010F010, lbl295PRINELIN010F010)

            'タブ遷移時処理呼出し
            tab001PRINELIN010F010_SelectedIndexChanged(tab001PRINELIN010F010, New EventArgs)

            '貸出タブ終了

            '並び順変更
            setGridSortCriteria()

            '位置設定
            cmb006PRINELIN010F010.setDropDownWidth()
            ' The drop-down widths are set after every combo above has been bound and after the
            ' tab handler and sort setup have run.
            cmb009PRINELIN010F010.setDropDownWidth()
            cmb013PRINELIN010F010.setDropDownWidth()
            cmb023PRINELIN010F010.setDropDownWidth()
            cmb026PRINELIN010F010.setDropDownWidth()
            cmb029PRINELIN010F010.setDropDownWidth()
            cmb036PRINELIN010F010.setDropDownWidth()
            cmb043PRINELIN010F010.setDropDownWidth()
            cmb050PRINELIN010F010.setDropDownWidth()
            cmb079PRINELIN010F010.setDropDownWidth()
            cmb082PRINELIN010F010.setDropDownWidth()
            cmb086PRINELIN010F010.setDropDownWidth()
            cmb106PRINELIN010F010.setDropDownWidth()
            cmb109PRINELIN010F010.setDropDownWidth()
            cmb112PRINELIN010F010.setDropDownWidth()
            cmb115PRINELIN010F010.setDropDownWidth()
            cmb126PRINELIN010F010.setDropDownWidth()
            cmb129PRINELIN010F010.setDropDownWidth()
            cmb136PRINELIN010F010.setDropDownWidth()
            cmb182PRINELIN010F010.setDropDownWidth()
            cmb185PRINELIN010F010.setDropDownWidth()
            cmb204PRINELIN010F010.setDropDownWidth()
            cmb229PRINELIN010F010.setDropDownWidth()
            cmb232PRINELIN010F010.setDropDownWidth()
            cmb245PRINELIN010F010.setDropDownWidth()
            cmb235PRINELIN010F010.setDropDownWidth()
            cmb248PRINELIN010F010.setDropDownWidth()
            cmb242PRINELIN010F010.setDropDownWidth()
            cmb299PRINELIN010F010.setDropDownWidth()
            cmb302PRINELIN010F010.setDropDownWidth()
            cmb305PRINELIN010F010.setDropDownWidth()
            cmb308PRINELIN010F010.setDropDownWidth()
            cmb319PRINELIN010F010.setDropDownWidth()
            cmb322PRINELIN010F010.setDropDownWidth()
            cmb329PRINELIN010F010.setDropDownWidth()
            cmb403PRINELIN010F010.setDropDownWidth()
            cmb429PRINELIN010F010.setDropDownWidth()
            cmb432PRINELIN010F010.setDropDownWidth()
            cmb435PRINELIN010F010.setDropDownWidth()
            cmb442PRINELIN010F010.setDropDownWidth()
            cmb449PRINELIN010F010.setDropDownWidth()
            cmb456PRINELIN010F010.setDropDownWidth()
            cmb464PRINELIN010F010.setDropDownWidth()
            ' Records the splitter distance and the button's X position as they stand once loading
            ' has set up the form.
            piIniSplitterDistance = spl381PRINELIN010F010.SplitterDistance
            piIniSelBtnLocation = btn385PRINELIN010F010.Location.X


            '帳票出力状態初期化
            pPutReport = False

            ' Patient information is loaded next, and setUnVisibleColumns runs last, after every
            ' saved or default column layout above has been applied.
            LoadMnginfoPatient()
            '非表示列設定
            setUnVisibleColumns()

        Catch ex As Exception
            ' Any exception thrown during load, including the owner cast or any failed read, is
            ' reported through ErrorProc and the form is then closed.
            ErrorProc(ex, True)
            closeForm()
        Finally
            ' Releases the local grid style helper on every exit path, including both early
            ' returns and the Catch path.
            cliGridStyle = Nothing
        End Try
    End Sub

#End Region

End Class

' Implements a search-condition form that is opened from a BCP010F010 owner. The user fills in
' conditions across several tabs, and the matching rows go back to that owner. On load it
' registers the eight tab containers with an XSP.clsSearch instance, fills every combo from lookup
' queries, and drops tabs that do not apply to the current lend unit or that have no lend-item
' name. A search starts from the button or from F11 and runs through SchMain, which checks the
' conditions, has ScarchProc build and run a query shaped by pValueUnit, and checks the row count
' against a configured maximum. On success the table is stored in the owner's Schdt and the form
' ends; on closing, fret and retSch are handed back to the owner through backForm.
Imports XCM
Imports XSP

Partial Public Class BCP010F020
    Inherits BCP000F010

    '-----------------------------------------------------------------------------------------------
    ' CTLから利用する列挙値
    '-----------------------------------------------------------------------------------------------
    Public Enum Enum_Tbl_CD As Byte
        ''' <summary>
        ''' Table codes passed to clsSch.getSqlWhere to choose which table's conditions are turned
        ''' into SQL; numbering starts at 1, so the later members are 2, 3 and 4.
        ''' </summary>
        XTI_BASICINFO = 1
        MTI_HSP
        MTI_CH
        MTI_LENDITM       '貸出物
    End Enum

    '-----------------------------------------------------------------------------------------------
    'フォームクローズ処理
    '
    '機能：フォームのクローズ処理
    '引数：イベント
    '戻値：なし
    '-----------------------------------------------------------------------------------------------
    Private Sub BCP010F020_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        '開始ログ
        log(clsSysMst.logLevel.logNML, "BCP010F020_FormClosing", "フォームを閉じるときのイベント START")

        ' Any exception while reporting back to the owner is shown through ErrorProc, and the
        ' Finally block still clears the shared references.
        Try

            '呼出し元画面の戻り値と検索条件
            retSch.Key = Me.Name
            ' retSch.Key is set to this form's Name first, so the owner can tell which screen the
            ' returned search conditions came from.
            setCloseFlg()
            ' A cancelled form only tells the owner to come back. Any other result code, such as
            ' OK after a successful search or NONE after an empty one, is passed on together with
            ' retSch.
            If fret = Enum_FormReturn.CANCEL Then
                OwnerForm.backForm(False)
            Else
                OwnerForm.backForm(False, fret, retSch)
            End If

        Catch ex As Exception

            'エラー処理
            ErrorProc(ex, True)

        Finally

            '後処理-------------------

            '参照解放
            ' Me.Close 以降に参照解放する必要あり
            OwnerForm = Nothing
            ' These fields are also used by SchMain and ScarchProc, so nothing that runs after the
            ' form has closed may use them.
            frmBCP010F010 = Nothing
            clsSch = Nothing

            '-------------------------

        End Try
    End Sub

    '-----------------------------------------------------------------------------------------------
    'フォームロード処理
    '
    '機能：フォームの初期処理
    '引数：イベント
    '戻値：なし
    '-----------------------------------------------------------------------------------------------
    Private Sub BCP010F020_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '開始ログ
        log(clsSysMst.logLevel.logNML, "BCP010F020_Load", "フォームを開くイベント START")

        ' Read outside the Try, so a failure while reading the environment value is not handled by
        ' this method's ErrorProc and CancelProc path.
        Dim strOwner As String = clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.OWNER)
        Try
            ' Both casts throw if the owner is not a BCP010F010. The catch below then reports the
            ' error and cancels the form, so the form can only be used when opened by that screen.
            OwnerForm = CType(Me.Owner, frmBase)
            '呼び出し元フォーム設定
            frmBCP010F010 = CType(OwnerForm, BCP010F010)

            ' A fresh search helper is created on each load. delControl empties its control list
            ' before the eight tab containers are registered. getSearch and getSqlWhere later read
            ' conditions only from the controls registered here.
            clsSch = New XSP.clsSearch()
            clsSch.delControl()
            clsSch.addContorl(TABCONTROLS_001)
            clsSch.addContorl(TABCONTROLS_002)
            clsSch.addContorl(TABCONTROLS_003)
            clsSch.addContorl(TABCONTROLS_004)
            clsSch.addContorl(TABCONTROLS_005)
            clsSch.addContorl(TABCONTROLS_006)
            clsSch.addContorl(TABCONTROLS_007)
            clsSch.addContorl(TABCONTROLS_008)

            'コンボ設定
            setCombo()

            'システム名
            Me.chk019BCP010F020.Text = strOwner
            ' Both checkboxes show the same system name, taken from the OWNER environment value.
            Me.chk042BCP010F020.Text = strOwner

            ' The tab page tpg041 is kept only for the cli lend unit; for pat and hsp it is
            ' removed before the user sees it.
            If pValueUnit <> clsConst.Enum_LendUnit.cli Then
                Me.tab002BCP010F020.TabPages.Remove(Me.tpg041BCP010F020)
            End If

            'タブ名設定
            Me.setTabName(Me.tpg064BCP010F020, clsConst.Enum_Lenditem.KS)
            ' Each call can remove its own tab when the master has no name for that item under the
            ' current unit, so the number of tabs left depends on the database. F10KeyProc relies
            ' on the live TabPages.Count for this reason.
            Me.setTabName(Me.tpg085BCP010F020, clsConst.Enum_Lenditem.KT)
            Me.setTabName(Me.tpg106BCP010F020, clsConst.Enum_Lenditem.KO)
            Me.setTabName(Me.tpg119BCP010F020, clsConst.Enum_Lenditem.TE)
            Me.setTabName(Me.tpg132BCP010F020, clsConst.Enum_Lenditem.SA)
            With tab002BCP010F020
                ' Reassigns the tab strip's current item size with the same width and height,
                ' after the tab removals above.
                .ItemSize = New Size(.ItemSize.Width, .ItemSize.Height)
            End With

            '初期フォーカス設定
            chk004BCP010F020.Select()
        Catch ex As Exception

            'エラー処理
            ErrorProc(ex, True)

            'フォームクローズ
            CancelProc()

        Finally

            '後処理-------------------
            strOwner = Nothing

            '-------------------
        End Try
    End Sub

    '-----------------------------------------------------------------------------------------------
    '職員検索ボタンクリック
    ' 
    ' 機能：職員検索画面表示
    ' 引数：sender,e
    ' 戻値：
    ' 機能説明：（スーパークラスを呼び出す場合は記載のこと）
    '　　　：
    '-----------------------------------------------------------------------------------------------
    Private Sub btnStaff_Click(sender As Object,
                              e As EventArgs) Handles btn038BCP010F020.Click,
                                                      btn061BCP010F020.Click,
                                                      btn082BCP010F020.Click,
                                                      btn099BCP010F020.Click
        '開始ログ
        log(clsSysMst.logLevel.logNML, "btnStaff_Click", "職員検索(代表医師、受領者・作成者)ボタンクリック時 START")

        ' Any failure in the staff search screen is rethrown by showStaffDsp and reported here, so
        ' the form stays open.
        Try

            ' Late-bound access to sender.name; the clicked button is matched by its Name to the
            ' combo that should receive the chosen staff member.
            Select Case sender.name
                Case btn038BCP010F020.Name '代表医師
                    showStaffDsp(cmb039BCP010F020)
                Case btn061BCP010F020.Name '受領者①
                    showStaffDsp(cmb062BCP010F020)
                Case btn082BCP010F020.Name '受領者②
                    showStaffDsp(cmb083BCP010F020)
                ' The fourth button fills cmb100, the second receiver/creator combo that setCombo
                ' loads from the STAFF lookup.
                Case btn099BCP010F020.Name
                    showStaffDsp(cmb100BCP010F020)
            End Select

        Catch ex As Exception
            'エラー処理
            ErrorProc(ex, True)
        End Try
    End Sub

    '-----------------------------------------------------------------------------------------------
    '検索ボタンクリック
    ' 
    ' 機能：検索ボタンクリック時の処理
    ' 引数：（説明不要の場合、項目自体を削除すること）
    ' 戻値：
    ' 機能説明：（スーパークラスを呼び出す場合は記載のこと）
    '　　　：
    '-----------------------------------------------------------------------------------------------
    Private Sub btn001BCP010F020_Click(sender As Object,
                                     e As EventArgs) Handles btn001BCP010F020.Click

        '開始ログ
        log(clsSysMst.logLevel.logNML, "btn001BCP010F020_Click", "検索ボタンクリック時 START")

        ' The wait cursor is restored in Finally, even when SchMain throws and the error is shown
        ' by ErrorProc.
        Try
            '検索ボタンクリック時ポインタを砂時計に
            Me.Cursor = Cursors.WaitCursor
            SchMain()
        Catch ex As Exception
            'エラー処理
            ErrorProc(ex, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    '-----------------------------------------------------------------------------------------------
    'タブ名を設定
    ' 
    ' 機能：貸出物のタブ名を設定
    ' 戻値：
    ' 機能説明：（スーパークラスを呼び出す場合は記載のこと）
    '　　　：
    '-----------------------------------------------------------------------------------------------
    Private Sub setTabName(ByVal TabPage As TabPage, ByVal LendItemCd As clsConst.Enum_Lenditem)

        '開始ログ
        log(clsSysMst.logLevel.logDBG, "setTabName", "貸出物のタブ名を設定 START")

        ' Called from the Load handler for each lend-item tab. A rethrown exception reaches Load's
        ' catch, which shows the error and cancels the form.
        Try
            Using tbl As New DataTable

                ' A short-lived connection is opened per call, so loading five tabs runs five
                ' separate single-row queries.
                Using clsDB As New clsDB(clsSysMst.ctlConfigData, False)

                    With clsDB
                        ' Only rows with a non-null LENDITEM_NM count, but the tab caption comes
                        ' from LENDITEM_RNM. An item with a full name and an empty short name
                        ' therefore still loses its tab.
                        .setSQLDa("SELECT LENDITEM_RNM  " & _
                                  "FROM MTM_LENDITEM " & _
                                  "WHERE LENDITEM_CD = @LENDITEM_CD " & _
                                  "  AND UNIT_CD     = @UNIT_CD " & _
                                  "  AND LENDITEM_NM IS NOT NULL", False)
                        .setParamDa("@LENDITEM_CD", XCM.clsDB.Enum_dbType.STRING)
                        .setParamDa("@UNIT_CD", XCM.clsDB.Enum_dbType.STRING)
                        ' Both values are converted from enum members to their integer codes
                        ' before being bound.
                        .setValDa("@LENDITEM_CD", CInt(LendItemCd))
                        .setValDa("@UNIT_CD", CInt(pValueUnit), False)
                        .execQueryDa(tbl)
                        ' Only the first row is used. When no row comes back, or its first column
                        ' is empty, the tab page is removed from tab002 rather than left with its
                        ' design-time caption.
                        If 0 < tbl.Rows.Count AndAlso
                            Not String.IsNullOrEmpty(tbl.Rows(0).Item(0)) Then
                            TabPage.Text = tbl.Rows(0).Item(0)
                        Else
                            Me.tab002BCP010F020.TabPages.Remove(TabPage)
                        End If
                    End With

                End Using
            End Using
            '正常終了
        Catch ex As Exception

            Throw

        End Try
    End Sub

    '-----------------------------------------------------------------------------------------------
    ' コンボボックスの設定
    ' 
    ' 機能：コンボボックスの設定
    ' 引数：
    ' 戻値：
    ' 機能説明：（スーパークラスを呼び出す場合は記載のこと）
    '　　　：
    '-----------------------------------------------------------------------------------------------
    Private Sub setCombo()

        '開始ログ
        log(clsSysMst.logLevel.logDBG, "setCombo", "コンボ設定 START")

        'コンボ取得オブジェクト
        Dim oCombo As XSP.clsComboCom = Nothing
        ' Declared outside the Try so the Finally block can clear it on both success and failure.
        Dim tbl As DataTable = Nothing

        Try
            ' All lookups share one clsDB connection opened inside the Using below, and it is
            ' released before the method returns or rethrows.
            oCombo = New XSP.clsComboCom
            tbl = New DataTable

            Using clsDB As New clsDB(clsSysMst.ctlConfigData, False)

                '表示整列
                tbl = oCombo.getCombo(clsDB, clsComboCom.Enum_ComboType.GENDER)
                ' Each combo gets its own Copy of the lookup table, so combos fed from the same
                ' lookup do not share one data source and binding position. The original is then
                ' disposed at once.
                Me.cmb012BCP010F020.DataSource = tbl.Copy
                tbl.Dispose()
                tbl = Nothing

                '曜日
                tbl = oCombo.getCombo(clsDB, clsComboCom.Enum_ComboType.WDAY)
                ' The weekday lookup is loaded once and copied into two combos; the time-zone and
                ' staff lookups below follow the same pattern.
                Me.cmb032BCP010F020.DataSource = tbl.Copy
                Me.cmb055BCP010F020.DataSource = tbl.Copy
                tbl.Dispose()
                tbl = Nothing

                '時間帯
                tbl = oCombo.getCombo(clsDB, clsComboCom.Enum_ComboType.TIMEZONE)
                Me.cmb035BCP010F020.DataSource = tbl.Copy
                Me.cmb058BCP010F020.DataSource = tbl.Copy
                tbl.Dispose()
                tbl = Nothing

                '職員
                tbl = oCombo.getCombo(clsDB, clsComboCom.Enum_ComboType.STAFF)
                Me.cmb039BCP010F020.DataSource = tbl.Copy
                Me.cmb062BCP010F020.DataSource = tbl.Copy
                tbl.Dispose()
                tbl = Nothing

                '貸出物管理区分
                tbl = oCombo.getCombo(clsDB, clsComboCom.Enum_ComboType.LENDITEM_MNGSTATUS_KS)
                ' Each management-status combo is loaded from its own lookup type, one per lend
                ' item, so adding a lend-item tab needs a matching block here.
                Me.cmb070BCP010F020.DataSource = tbl.Copy
                tbl.Dispose()
                tbl = Nothing

                '貸出物管理区分
                tbl = oCombo.getCombo(clsDB, clsComboCom.Enum_ComboType.LENDITEM_MNGSTATUS_KT)
                Me.cmb074BCP010F020.DataSource = tbl.Copy
                tbl.Dispose()
                tbl = Nothing

                '貸出物管理区分
                tbl = oCombo.getCombo(clsDB, clsComboCom.Enum_ComboType.LENDITEM_MNGSTATUS_KO)
                Me.cmb078BCP010F020.DataSource = tbl.Copy
                tbl.Dispose()
                tbl = Nothing

                '貸出物管理区分選択条件
                tbl = oCombo.getCombo(clsDB, clsComboCom.Enum_ComboType.LENDITEM_MNGSTATUS_CHOU)
                Me.cmb091BCP010F020.DataSource = tbl.Copy
                tbl.Dispose()
                tbl = Nothing


                '貸出物管理区分選択条件
                tbl = oCombo.getCombo(clsDB, clsComboCom.Enum_ComboType.LENDITEM_MNGSTATUS_TEIRI)
                Me.cmb095BCP010F020.DataSource = tbl.Copy
                tbl.Dispose()
                tbl = Nothing


                '受領者_作成者
                tbl = oCombo.getCombo(clsDB, clsComboCom.Enum_ComboType.STAFF)
                Me.cmb083BCP010F020.DataSource = tbl.Copy
                Me.cmb100BCP010F020.DataSource = tbl.Copy
                tbl.Dispose()
                tbl = Nothing

                '貸出物管理区分（手術材料）
                tbl = oCombo.getCombo(clsDB, clsComboCom.Enum_ComboType.LENDITEM_MNGSTATUS_SA)
                Me.cmb112BCP010F020.DataSource = tbl.Copy
                tbl.Dispose()
                tbl = Nothing

                '貸出物管理区分（経管栄養）
                tbl = oCombo.getCombo(clsDB, clsComboCom.Enum_ComboType.LENDITEM_MNGSTATUS_AE)
                Me.cmb116BCP010F020.DataSource = tbl.Copy
                tbl.Dispose()
                tbl = Nothing

                '貸出物管理区分（在宅医療）
                tbl = oCombo.getCombo(clsDB, clsComboCom.Enum_ComboType.LENDITEM_MNGSTATUS_ZA)
                Me.cmb125BCP010F020.DataSource = tbl.Copy
                tbl.Dispose()
                tbl = Nothing

                '貸出物管理区分（エコー）
                tbl = oCombo.getCombo(clsDB, clsComboCom.Enum_ComboType.LENDITEM_MNGSTATUS_AT)
                Me.cmb129BCP010F020.DataSource = tbl.Copy
                tbl.Dispose()
                tbl = Nothing

                '貸出物管理区分（体幹装具）
                tbl = oCombo.getCombo(clsDB, clsComboCom.Enum_ComboType.LENDITEM_MNGSTATUS_TK)
                Me.cmb138BCP010F020.DataSource = tbl.Copy
                tbl.Dispose()
                tbl = Nothing


                '貸出物管理区分（看護）
                tbl = oCombo.getCombo(clsDB, clsComboCom.Enum_ComboType.LENDITEM_MNGSTATUS_KN)
                Me.cmb142BCP010F020.DataSource = tbl.Copy
                tbl.Dispose()
                tbl = Nothing

                'どちらでもないコンボ
                tbl = clsConst.getNotMatch()
                Me.cmb072BCP010F020.DataSource = tbl.Copy
                Me.cmb076BCP010F020.DataSource = tbl.Copy
                Me.cmb080BCP010F020.DataSource = tbl.Copy
                Me.cmb093BCP010F020.DataSource = tbl.Copy
                Me.cmb097BCP010F020.DataSource = tbl.Copy
                Me.cmb114BCP010F020.DataSource = tbl.Copy
                Me.cmb118BCP010F020.DataSource = tbl.Copy
                Me.cmb127BCP010F020.DataSource = tbl.Copy
                Me.cmb131BCP010F020.DataSource = tbl.Copy
                Me.cmb140BCP010F020.DataSource = tbl.Copy
                Me.cmb144BCP010F020.DataSource = tbl.Copy
                tbl.Dispose()
                tbl = Nothing

                '対象画面のコンボに電子カルテのシステムコードをセットする。
                setControl(Me)
            End Using
            '正常終了
        Catch ex As Exception

            Throw

        Finally

            '後処理-------------------

            '参照解放
            tbl = Nothing
            oCombo = Nothing

            '-------------------
        End Try
    End Sub

    '-----------------------------------------------------------------------------------------------
    ' コントロールの設定
    ' 
    ' 機能：コントロールの設定を行う
    ' 引数：コントロール
    ' 戻値：なし
    ' 機能説明：（スーパークラスを呼び出す場合は記載のこと）
    '　　　：
    '-----------------------------------------------------------------------------------------------
    Public Sub setControl(ByVal ctl As Control)

        '開始ログ
        log(clsSysMst.logLevel.logDBG, "setConbo", "コンボボックス設定 START")

        Try

            ' Recursive walk of the control tree starting from the control passed in; the form
            ' passes itself.
            For Each childCtl As Control In ctl.Controls
                Select Case True
                    ' A BT_MultiComboBox is handled directly and its own child controls are not
                    ' visited.
                    Case TypeOf childCtl Is BT_MultiComboBox
                        CType(childCtl, BT_MultiComboBox).setDropDownWidth()

                    ' Inside this loop ctl always has at least one child, so this case matches
                    ' every child that is not a BT_MultiComboBox and the walk descends into it.
                    ' Leaf controls return at once because their loop has nothing to visit.
                    Case ctl.Controls.Count > 0
                        setControl(childCtl)

                    Case Else
                        '処理なし
                End Select
            Next

        Catch ex As Exception
            Throw
        End Try
    End Sub

    '-----------------------------------------------------------------------------------------------
    '職員検索
    ' 
    ' 機能：職員検索画面起動処理
    ' 引数：
    ' 戻値：
    ' 機能説明：（スーパークラスを呼び出す場合は記載のこと）
    '　　　：
    '-----------------------------------------------------------------------------------------------
    Private Sub showStaffDsp(ByVal ctl As BT_MultiComboBox)

        '開始ログ
        log(clsSysMst.logLevel.logDBG, "showStaffDsp", "職員検索画面表示 START")
        ' Any exception from the staff screen is rethrown to the caller: btnStaff_Click reports
        ' it, and StaffFormProc passes it further up.
        Dim objStaff As XSP.clsStaff

        Try
            objStaff = New XSP.clsStaff

            With CType(ctl, BT_MultiComboBox)
                ' The combo's Name, LinkControl and DoctorFlg go to the staff form in search mode,
                ' which places the chosen staff member in that combo.
                objStaff.dspStaffForm(Me, .Name, .LinkControl, clsStaff.Enum_DspMode.DSPMODE_SEARCH, .DoctorFlg)
            End With

        Catch ex As Exception
            'エラー処理
            Throw
        Finally

            '参照解放
            objStaff = Nothing
        End Try
    End Sub

#Region "検索処理"
    '-----------------------------------------------------------------------------------------------
    '検索処理 
    '機能：検索処理を行う
    '引数：
    '戻値：
    '機能説明：（スーパークラスを呼び出す場合は記載のこと）
    '　　　：
    '-----------------------------------------------------------------------------------------------
    Private Function ScarchProc() As DataTable
        '開始ログ
        log(clsSysMst.logLevel.logDBG, "ScarchProc", "検索処理 START")

        'sql文作成文字列
        Dim strWhere As String = Nothing
        ' Both strings are reused: each branch first holds the subquery's conditions, then
        ' overwrites strWhere with the outer query's conditions.
        Dim strFrom As String = Nothing
        Try
            'sql取得にて使うTableオブジェクト
            Using tbl As New DataTable

                Using clsDB As New clsDB(clsSysMst.ctlConfigData, False)
                    With clsDB
                        ' The lend unit chooses the driving table of the result: one row per
                        ' patient for pat, per hospital stay for hsp, and per MTI_CH record for
                        ' cli. When the unit matches none of these, no SQL text is set.
                        Select Case pValueUnit
                            Case clsConst.Enum_LendUnit.pat
                                '条件文生成
                                strWhere = clsSch.getSqlWhere(Enum_Tbl_CD.MTI_HSP, True)
                                ' The hospital-stay conditions go into a DISTINCT subquery that is
                                ' inner-joined on PATIENT_NO. A patient therefore appears once if
                                ' any of their MTI_HSP rows match, and is dropped if none do.
                                strFrom = String.Format("        INNER JOIN " & _
                                               "         (SELECT DISTINCT PATIENT_NO FROM MTI_HSP {0}) AS H " & _
                                               "          ON XTI_BASICINFO.PATIENT_NO             = H.PATIENT_NO", strWhere)

                                '条件文生成
                                strWhere = clsSch.getSqlWhere(Enum_Tbl_CD.XTI_BASICINFO, False)
                                strWhere &= clsSch.getSqlWhere(Enum_Tbl_CD.MTI_LENDITM, False)
                                ' The outer fragments are joined together and may begin with "AND
                                ' ". Mid from position 4 keeps the leading space, so "AND A = 1
                                ' AND B = 2" becomes "WHERE  A = 1 AND B = 2". An empty string
                                ' stays empty, and the query then has no WHERE clause.
                                If Mid(strWhere, 1, 4) = "AND " Then
                                    strWhere = "WHERE " & Mid(strWhere, 4)
                                End If

                                ' At patient level only the lend record with HSP_HISTORY_NO 0 and
                                ' CH_NO 0 is joined. Because the joins are LEFT, patients without
                                ' such a record still appear, with a null MNGSTATUS_NM.
                                .setSQLDa(String.Format(" SELECT @SELECTED AS SELECTED " & _
                                               "       , ROW_NUMBER() OVER(ORDER BY XTI_BASICINFO.PATIENT_NO) AS SORT_SEQ" & _
                                               "       , XTI_BASICINFO.PATIENT_NO" & _
                                               "       , XTI_BASICINFO.PATIENT_NM" & _
                                               "       , MTM_LENDITEM_MNGSTATUS.MNGSTATUS_NM " & _
                                               "  FROM  XTI_BASICINFO " & _
                                               " LEFT JOIN MTI_LENDITM " & _
                                               "          ON XTI_BASICINFO.PATIENT_NO            = MTI_LENDITM.PATIENT_NO " & _
                                               "         AND                        0            = MTI_LENDITM.HSP_HISTORY_NO " & _
                                               "         AND                        0            = MTI_LENDITM.CH_NO " & _
                                               " LEFT JOIN MTM_LENDITEM_MNGSTATUS  " & _
                                               "          ON @LENDITEM_CD             = MTM_LENDITEM_MNGSTATUS.LENDITEM_CD " & _
                                               "         AND MTI_LENDITM.RECORD_MNGSTATUS_CD     = MTM_LENDITEM_MNGSTATUS.MNGSTATUS_CD " & _
                                               " {0} {1} " & _
                                               " ORDER BY XTI_BASICINFO.PATIENT_NO", _
                                                           strFrom, strWhere), False)

                            ' Same structure one level down: a DISTINCT subquery over MTI_CH
                            ' limits stays to those with a matching record. The outer filter
                            ' combines patient, stay and lend-item conditions.
                            Case clsConst.Enum_LendUnit.hsp
                                '条件文生成
                                strWhere = clsSch.getSqlWhere(Enum_Tbl_CD.MTI_CH, True)
                                strFrom = String.Format("        INNER JOIN " & _
                                                    "          (SELECT DISTINCT PATIENT_NO,HSP_HISTORY_NO FROM MTI_CH {0}) AS C " & _
                                                    "          ON MTI_HSP.PATIENT_NO      = C.PATIENT_NO" & _
                                                    "         AND MTI_HSP.HSP_HISTORY_NO  = C.HSP_HISTORY_NO", strWhere)

                                '条件文生成
                                strWhere = clsSch.getSqlWhere(Enum_Tbl_CD.XTI_BASICINFO, False)
                                strWhere &= clsSch.getSqlWhere(Enum_Tbl_CD.MTI_HSP, False)
                                strWhere &= clsSch.getSqlWhere(Enum_Tbl_CD.MTI_LENDITM, False)
                                If Mid(strWhere, 1, 4) = "AND " Then
                                    strWhere = "WHERE " & Mid(strWhere, 4)
                                End If

                                ' Within a patient, SORT_SEQ counts upward with HSP_HISTORY_NO
                                ' while the rows come back in descending history order. For stays
                                ' 1 and 2, the first row returned is stay 2 with SORT_SEQ 2.
                                .setSQLDa(String.Format(" SELECT @SELECTED AS SELECTED " & _
                                               "       , ROW_NUMBER() OVER(ORDER BY MTI_HSP.PATIENT_NO,MTI_HSP.HSP_HISTORY_NO) AS SORT_SEQ" & _
                                               "       , MTI_HSP.PATIENT_NO" & _
                                               "       , MTI_HSP.HSP_HISTORY_NO" & _
                                               "       , MTI_HSP.BYOREKI_NO" & _
                                               "       , XTI_BASICINFO.PATIENT_NM" & _
                                               "       , MTI_HSP.DEPT_CD" & _
                                               "       , MTM_DEPT.DEPT_RNM" & _
                                               "       , MTM_WARD.WARD_RNM" & _
                                               "       , MTI_HSP.HSP_DT" & _
                                               "       , MTI_HSP.OUT_HSP_DT" & _
                                               "       , MTM_LENDITEM_MNGSTATUS.MNGSTATUS_NM " & _
                                               "  FROM MTI_HSP " & _
                                               "  LEFT JOIN XTI_BASICINFO " & _
                                               "    ON MTI_HSP.PATIENT_NO                   = XTI_BASICINFO.PATIENT_NO" & _
                                               "  LEFT JOIN MTI_LENDITM " & _
                                               "    ON MTI_HSP.PATIENT_NO                   = MTI_LENDITM.PATIENT_NO " & _
                                               "   AND MTI_HSP.HSP_HISTORY_NO               = MTI_LENDITM.HSP_HISTORY_NO " & _
                                               "   AND                      0               = MTI_LENDITM.CH_NO " & _
                                               "  LEFT JOIN MTM_DEPT " & _
                                               "    ON MTI_HSP.DEPT_CD                      = MTM_DEPT.DEPT_CD " & _
                                               "  LEFT JOIN MTM_WARD " & _
                                               "    ON MTI_HSP.WARD_CD                      = MTM_WARD.WARD_CD " & _
                                               "  LEFT JOIN MTM_LENDITEM_MNGSTATUS  " & _
                                               "    ON @LENDITEM_CD               = MTM_LENDITEM_MNGSTATUS.LENDITEM_CD " & _
                                               "   AND MTI_LENDITM.RECORD_MNGSTATUS_CD      = MTM_LENDITEM_MNGSTATUS.MNGSTATUS_CD " & _
                                               " {0} {1} " & _
                                               " ORDER BY MTI_HSP.PATIENT_NO " & _
                                               "        , MTI_HSP.HSP_HISTORY_NO DESC", _
                                               strFrom, strWhere), False)

                            ' All conditions come from one getSqlWhere call with no table code.
                            ' Stay-level ward and department names are joined a second time under
                            ' the _M aliases, next to the record's own ward and department.
                            Case clsConst.Enum_LendUnit.cli
                                '条件文生成
                                strWhere = clsSch.getSqlWhere(Nothing, True)
                                .setSQLDa(String.Format(" SELECT @SELECTED AS SELECTED " & _
                                                    "       , ROW_NUMBER() OVER(ORDER BY MTI_CH.PATIENT_NO,MTI_CH.HSP_HISTORY_NO,MTI_CH.CH_NO) AS SORT_SEQ" & _
                                                    "       , MTI_CH.PATIENT_NO" & _
                                                    "       , MTI_CH.HSP_HISTORY_NO" & _
                                                    "       , MTI_CH.CH_NO" & _
                                                    "       , MTI_HSP.BYOREKI_NO" & _
                                                    "       , XTI_BASICINFO.PATIENT_NM" & _
                                                    "       , MTI_CH.DEPT_CD" & _
                                                    "       , MTM_DEPT.DEPT_RNM" & _
                                                    "       , MTM_WARD.WARD_RNM" & _
                                                    "       , MTI_CH.START_DT" & _
                                                    "       , MTI_CH.END_DT" & _
                                                    "       , MTM_LENDITEM_MNGSTATUS.MNGSTATUS_NM" & _
                                                    "       , MTM_DEPT_M.DEPT_RNM As DEPT_RNM_M" & _
                                                    "       , MTM_WARD_M.WARD_RNM As WARD_RNM_M" & _
                                                    "       , MTI_HSP.HSP_DT" & _
                                                    "       , MTI_HSP.OUT_HSP_DT " & _
                                                    " FROM  MTI_CH " & _
                                                    " LEFT JOIN XTI_BASICINFO " & _
                                                    "   ON MTI_CH.PATIENT_NO                    = XTI_BASICINFO.PATIENT_NO" & _
                                                    " LEFT JOIN MTI_HSP " & _
                                                    "   ON MTI_CH.PATIENT_NO                    = MTI_HSP.PATIENT_NO" & _
                                                    "  AND MTI_CH.HSP_HISTORY_NO                = MTI_HSP.HSP_HISTORY_NO" & _
                                                    " LEFT JOIN MTI_LENDITM " & _
                                                    "   ON MTI_CH.PATIENT_NO                    = MTI_LENDITM.PATIENT_NO " & _
                                                    "  AND MTI_CH.HSP_HISTORY_NO                = MTI_LENDITM.HSP_HISTORY_NO " & _
                                                    "  AND MTI_CH.CH_NO                         = MTI_LENDITM.CH_NO" & _
                                                    " LEFT JOIN MTM_DEPT " & _
                                                    "   ON MTI_CH.DEPT_CD                       = MTM_DEPT.DEPT_CD" & _
                                                    " LEFT JOIN MTM_WARD" & _
                                                    "   ON MTI_CH.WARD_CD                       = MTM_WARD.WARD_CD" & _
                                                    " LEFT JOIN MTM_LENDITEM_MNGSTATUS  " & _
                                                    "   ON @LENDITEM_CD               = MTM_LENDITEM_MNGSTATUS.LENDITEM_CD" & _
                                                    "  AND MTI_LENDITM.RECORD_MNGSTATUS_CD      = MTM_LENDITEM_MNGSTATUS.MNGSTATUS_CD" & _
                                                    " LEFT JOIN MTM_WARD AS MTM_WARD_M " & _
                                                    "   ON MTI_HSP.WARD_CD                      = MTM_WARD_M.WARD_CD" & _
                                                    " LEFT JOIN MTM_DEPT AS MTM_DEPT_M " & _
                                                    "   ON MTI_HSP.DEPT_CD                      = MTM_DEPT_M.DEPT_CD " & _
                                                    " {0}" & _
                                                    " ORDER  BY MTI_CH.PATIENT_NO" & _
                                                    "        , MTI_CH.HSP_HISTORY_NO DESC" & _
                                                    "        , MTI_CH.CH_NO DESC", _
                                                    strWhere), False)
                        End Select
                        ' After the SQL text is set, the search helper binds the parameters used
                        ' in the generated WHERE clauses, then the two fixed parameters are added.
                        clsSch.setDbParamDa(clsDB, Nothing)
                        .setParamDa("@LENDITEM_CD", XCM.clsDB.Enum_dbType.STRING)
                        .setParamDa("@SELECTED", XCM.clsDB.Enum_dbType.INTEGER)

                        ' The status join always looks up codes for the KS lend item, whichever
                        ' tab's conditions were entered.
                        .setValDa("@LENDITEM_CD", CInt(clsConst.Enum_Lenditem.KS))
                        ' Every returned row starts with SELECTED set to the Checked flag value.
                        .setValDa("@SELECTED", CStr(clsConst.Enum_CheckBox_Flg.Checked))

                        .execQueryDa(tbl)
                    End With
                End Using
                '戻り値をセット
                Return tbl
            End Using

        Catch ex As Exception

            Throw

        Finally

            ' Cleared in Finally, so both paths release the SQL fragments, including a rethrow.
            strWhere = Nothing
            strFrom = Nothing
        End Try
    End Function

#End Region


#Region "検索処理メイン"
    ''' <summary>
    ''' Shared by the search button and F11. It decides fret and whether the form ends, but leaves
    ''' reporting of exceptions to the caller.
    ''' </summary>
    Private Sub SchMain()

        '開始ログ
        log(clsSysMst.logLevel.logDBG, "SchMain", "検索処理メイン START")

        ' Held outside the Try so the Finally block can dispose the table whichever way the method
        ' exits.
        Dim tblSch As DataTable = Nothing
        Dim intDspMax As Integer
        Try
            ' getSearch reads this form's registered controls. When it returns False, no query
            ' runs and the E0003 message asks for a condition.
            If clsSch.getSearch(Me) Then

                '検索
                tblSch = ScarchProc()
                ' An empty result sets fret to NONE and keeps the form open, so the user can
                ' change the conditions.
                If tblSch Is Nothing OrElse tblSch.Rows.Count = 0 Then
                    fret = Enum_FormReturn.NONE
                    showMsg("E0010")
                Else
                    '表示結果制限チェック
                    intDspMax = CInt(clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.SEARCH_MAXCNT))
                    ' A maximum of 0 or below turns the limit off. With a maximum of 500, 501 rows
                    ' show the W0003 warning and the form stays open without changing fret, while
                    ' 500 rows are accepted.
                    If 0 < intDspMax AndAlso intDspMax < tblSch.Rows.Count Then
                        showMsg("W0003", "検索対象を", Nothing)
                    Else
                        'フォームの結果セット
                        fret = Enum_FormReturn.OK
                        '正常終了
                        frmBCP010F010.Schdt = tblSch
                        ' Schdt and fret are set before EndProc, so the owner already has the rows
                        ' when the closing handler calls backForm with the OK result.
                        EndProc()
                    End If
                End If
            Else
                'エラー処理
                showMsg("E0003", "検索条件が未指定の", "検索", Nothing)
                ' fret is also reset here, so an earlier result is not carried over when no
                ' condition was given.
                fret = Enum_FormReturn.NONE

            End If

        Catch ex As Exception

            Throw

        Finally

            ' Runs on every path, including the empty-result and over-limit cases where the table
            ' is not handed on.
            If tblSch IsNot Nothing Then
                tblSch.Dispose()
                tblSch = Nothing
            End If
        End Try
    End Sub
#End Region


#Region "Override"
    ''' <summary>
    ''' Handles the staff-search key. ActiveControl is converted to BT_MultiComboBox on the call, so
    ''' it throws when focus is on any other type of control, and the exception goes to the caller.
    ''' </summary>
    Public Overrides Function StaffFormProc() As Boolean
        '開始ログ
        log(clsSysMst.logLevel.logDBG, "StaffFormProc", "職員検索処理 START")

        Try
            ' Returns False after the staff screen has been shown; the meaning of the return value
            ' is left to the base class.
            showStaffDsp(ActiveControl)
            Return False

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' F10 moves to the next remaining tab and wraps around. With five tabs left, index 4 goes back
    ''' to 0.
    ''' </summary>
    Public Overrides Function F10KeyProc() As Boolean

        '開始ログ
        log(clsSysMst.logLevel.logNML, "F10KeyProc", "Ｆ10キー押下処理 START")

        Try
            ' Uses the live page count, which Load may have reduced by removing tabs.
            If tab002BCP010F020.SelectedIndex < tab002BCP010F020.TabPages.Count - 1 Then
                tab002BCP010F020.SelectedIndex += 1
            Else
                tab002BCP010F020.SelectedIndex = 0
            End If

            Return True

        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' F11 runs the same search as the search button, but only after ValidateChildren accepts every
    ''' child control; a failed validation skips the search.
    ''' </summary>
    Public Overrides Function F11KeyProc() As Boolean

        '開始ログ
        log(clsSysMst.logLevel.logNML, "F11KeyProc", "Ｆ11キー押下処理 START")

        Try
            'ポインターを砂時計に
            Me.Cursor = Cursors.WaitCursor

            '検索処理
            If ValidateChildren() Then
                SchMain()
            End If
            ' Returns True whether or not the search ran, and the cursor is reset in Finally on
            ' every path.
            Return True
        Catch ex As Exception
            Throw
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

#End Region

End Class

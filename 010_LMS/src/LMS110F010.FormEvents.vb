' Handles the form events of a management-item status master screen. On load it opens one database
' connection, binds each selection combo to its lookup table and caches further tables in fields
' for later lookups. When the form is shown it clears and prepares the inputs and fills the grid.
' The remaining handlers react to selections, grid double-clicks and the save and delete buttons,
' and the closing handler disposes the cached tables. Handlers that check m_Load return while it
' is True, and Load sets it False only after every binding succeeds.
Imports XSP
Imports XCM.clsConst
Imports XCM.clsSysMst

Partial Public Class LMS110F010
    Inherits LMS000F010

#Region "フォームロード時"
    ''' <summary>
    ''' Every lookup that takes cliDB must stay inside this Using block, because the connection
    ''' closes at End Using. If any step throws, ErrorProc reports it and CancelProc runs, and
    ''' m_Load is left unchanged.
    ''' </summary>
    Private Sub LMS110F010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.IsDisposed Then
            Return
        End If
        log(logLevel.logNML, "LMS110F010_Load", "管理物管理状況マスタ画面＿初期設定 Start")

        'フォームロード
        Try
            Using cliDB As New XCM.clsDB(ctlConfigData, False)
                ' The owner form is kept in m_pFrm so that FormClosing can call backForm on it.
                m_pFrm = Me.Owner
                '変数生成
                m_cliGridStyle = New clsGridStyle
                m_cliComboCom = New clsComboCom
                m_cliCom = New XSP.clsCom
                m_cliLTM_MNGITEM = New XSP.clsLTM_MNGITEM
                m_cliDiv1 = New clsLTM_DIV1
                m_cliDiv2 = New clsLTM_DIV2
                m_cliMngKeepLct = New clsLTM_MNGITEMKEEPLCT
                m_cliMngStatus = New clsLTM_MNGITEMMNGSTATUS
                m_cliStaff = New clsStaff
                m_cliLendCmb = New clsLTM_LENDCMB
                m_cliXtm_Staff = New clsXTM_STAFF

                m_cliGridStyle.setGridHeight(Me.dgv140LMS110F010)

                ' The grid columns come from the designer. Without this line, binding a DataTable
                ' in Shown would add a column for every field.
                Me.dgv140LMS110F010.AutoGenerateColumns = False
                ' For each combo, the code column is used both as the displayed member and as the
                ' value, and the name column is passed through DisplayMemberEx.
                cmb002LMS110F010.DisplayMember = "MNGITEM_CD"
                cmb002LMS110F010.DisplayMemberEx = "MNGITEM_NM"
                cmb002LMS110F010.ValueMember = "MNGITEM_CD"
                ' The table is held in a field as well as bound, so FormClosing can dispose it.
                m_dtMngItem = m_cliLTM_MNGITEM.getMngItemList(cliDB)
                cmb002LMS110F010.DataSource = m_dtMngItem
                cmb002LMS110F010.setDropDownWidth()

                'コンボボックスの設定
                cmb008LMS110F010.DisplayMember = "LENDUNIT_CD"
                cmb008LMS110F010.DisplayMemberEx = "LENDUNIT_NM"
                cmb008LMS110F010.ValueMember = "LENDUNIT_CD"
                cmb008LMS110F010.DataSource = getLendUnitName()
                cmb008LMS110F010.setDropDownWidth()

                cmb011LMS110F010.DisplayMember = "DATATYPE_CD"
                cmb011LMS110F010.DisplayMemberEx = "DATATYPE_NM"
                cmb011LMS110F010.ValueMember = "DATATYPE_CD"
                cmb011LMS110F010.DataSource = getMngDefDataTypeCd()
                cmb011LMS110F010.setDropDownWidth()

                '説明セット用のテーブル情報を保持
                m_dtDiv1 = m_cliDiv1.getDiv1ListAll(cliDB)
                ' These tables are not bound to any control here. They stay alive in fields until
                ' FormClosing disposes them.
                m_dtDiv2 = m_cliDiv2.getDiv2ListAll(cliDB)
                m_dtMngKeepLct = m_cliMngKeepLct.getMngKeepLctListAll(cliDB)
                m_dtMngStatus = m_cliMngStatus.getMngItemMngStatusAllList(cliDB)
                ' getALL_Staff and getAll_LendCmb take no cliDB argument, unlike the other lookups
                ' in this block.
                m_dtDoctor = m_cliXtm_Staff.getALL_Staff()

                cmb089LMS110F010.DisplayMember = "STAFF_CD"
                cmb089LMS110F010.DisplayMemberEx = "STAFF_NM"
                cmb089LMS110F010.ValueMember = "STAFF_CD"
                cmb089LMS110F010.DataSource = m_cliComboCom.getCombo(cliDB, clsComboCom.Enum_ComboType.Doctor)
                cmb089LMS110F010.setDropDownWidth()

                m_dtLendCmb = m_cliLendCmb.getAll_LendCmb()

                'コンボボックスの設定
                cmb103LMS110F010.DisplayMember = "CHK_CD"
                cmb103LMS110F010.DisplayMemberEx = "CHK_NM"
                cmb103LMS110F010.ValueMember = "CHK_CD"
                ' getOnYseNo is called once for each combo. If several combos were given one
                ' shared table instance under the form's BindingContext, they would share a
                ' position, and changing one selection would move the others.
                cmb103LMS110F010.DataSource = getOnYseNo(False)
                cmb103LMS110F010.setDropDownWidth()
                ' Each yes/no combo starts on the entry whose CHK_CD is "0".
                cmb103LMS110F010.SelectedValue = "0"

                cmb107LMS110F010.DisplayMember = "CHK_CD"
                cmb107LMS110F010.DisplayMemberEx = "CHK_NM"
                cmb107LMS110F010.ValueMember = "CHK_CD"
                cmb107LMS110F010.DataSource = getOnYseNo(False)
                cmb107LMS110F010.setDropDownWidth()
                cmb107LMS110F010.SelectedValue = "0"

                cmb111LMS110F010.DisplayMember = "CHK_CD"
                cmb111LMS110F010.DisplayMemberEx = "CHK_NM"
                cmb111LMS110F010.ValueMember = "CHK_CD"
                cmb111LMS110F010.DataSource = getOnYseNo(False)
                cmb111LMS110F010.setDropDownWidth()
                cmb111LMS110F010.SelectedValue = "0"

                cmb115LMS110F010.DisplayMember = "CHK_CD"
                cmb115LMS110F010.DisplayMemberEx = "CHK_NM"
                cmb115LMS110F010.ValueMember = "CHK_CD"
                cmb115LMS110F010.DataSource = getOnYseNo(False)
                cmb115LMS110F010.setDropDownWidth()
                cmb115LMS110F010.SelectedValue = "0"

                cmb122LMS110F010.DisplayMember = "DATE_CD"
                cmb122LMS110F010.DisplayMemberEx = "DATE_NM"
                cmb122LMS110F010.ValueMember = "DATE_CD"
                cmb122LMS110F010.DataSource = getMngDefToday(True)
                cmb122LMS110F010.setDropDownWidth()

                cmb130LMS110F010.DisplayMember = "RECIPIENT_CD"
                cmb130LMS110F010.DisplayMemberEx = "RECIPIENT_NM"
                cmb130LMS110F010.ValueMember = "RECIPIENT_CD"
                cmb130LMS110F010.DataSource = getMngDefRecipient(True)
                cmb130LMS110F010.setDropDownWidth()

            End Using

            'レポートID設定
            pRepId = clsReportMastFunc.Enum_ReportId.LMS011C002

            ' This line is reached only if nothing above threw. Clearing the flag enables the
            ' radio, unit-combo and code-focus handlers. Until now they ignored the change events
            ' raised by the DataSource assignments above.
            m_Load = False

        Catch ex As Exception
            ErrorProc(ex, True)
            CancelProc()
        End Try


    End Sub
#End Region

#Region "フォーム表示時"
    ''' <summary>
    ''' Runs after Load. The basic inputs and key inputs are cleared first, and the creation-source
    ''' state is applied before the source code is set, in the same order the radio handler uses.
    ''' The grid is loaded last.
    ''' </summary>
    Private Sub LMS110F010_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        log(logLevel.logNML, "LMS110F010_Shown", "画面表示時 START")

        '一覧データの設定
        Try
            Using cliDB As New XCM.clsDB(ctlConfigData, False)
                '基本部テキストボックス初期化
                delInput()
                'キー入力項目初期化
                delInputPrimaryKey()
                '作成元状況制御
                setPreStatus()
                '作成元有の場合、作成元コード設定
                setPreImpInput()
                '一覧情報はシステムデータから取得する
                dgv140LMS110F010.DataSource = getAllMngItemDefinition(cliDB)
            End Using
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub
#End Region

#Region "作成元状況制御"
    ''' <summary>
    ''' Both creation-source radios share this handler. A switch raises CheckedChanged on the button
    ''' being cleared and on the one being checked, so setPreStatus and setPreImpInput can run twice
    ''' for one click.
    ''' </summary>
    Private Sub rdoPreCd_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdo006LMS110F010.CheckedChanged, rdo005LMS110F010.CheckedChanged
        If Me.IsDisposed OrElse m_Load Then
            Return
        End If
        ' sender is typed Object, so CanFocus is called late-bound. The handler logs at normal
        ' level when the control can take focus and at debug level otherwise.
        If sender.CanFocus = True Then
            log(logLevel.logNML, "rdoPreCd_CheckedChanged", "作成元選択 START")
        Else
            log(logLevel.logDBG, "rdoPreCd_CheckedChanged", "作成元選択 START")
        End If

        'セレクトイベント作成元状況制御
        Try
            '作成元状況制御
            setPreStatus()
            '作成元有の場合、作成元コード設定
            setPreImpInput()

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub

#End Region

#Region "物単位選択"
    ''' <summary>
    ''' The m_Load guard stops the DataSource assignment in Load from running setUnitStatus before
    ''' the form is ready.
    ''' </summary>
    Private Sub cmb008LMS110F010_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb008LMS110F010.SelectedIndexChanged
        If Me.IsDisposed OrElse m_Load Then
            Return
        End If
        If sender.CanFocus = True Then
            log(logLevel.logNML, "cmb008LMS110F010_SelectedIndexChanged", "物単位選択 START")
        Else
            log(logLevel.logDBG, "cmb008LMS110F010_SelectedIndexChanged", "物単位選択 START")
        End If

        Try
            setUnitStatus()
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region

#Region "フォームを閉じる時"
    ''' <summary>
    ''' フォームを閉じる時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LMS110F010_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' setCloseFlg runs first, then backForm(False) on the owner. If m_pFrm is Nothing, the
        ' exception goes to ErrorProc and the Finally block still runs.
        log(logLevel.logNML, "LMS110F010_FormClosing", "管理物管理状況マスタ画面＿閉じる Start")

        Try
            Try
                'フォームクロース時
                setCloseFlg()

                '終了処理
                m_pFrm.backForm(False)

                'テーブルの破棄
                If m_dtDiv1 IsNot Nothing Then
                    m_dtDiv1.Dispose()
                End If
                If m_dtDiv2 IsNot Nothing Then
                    m_dtDiv2.Dispose()
                End If
                If m_dtMngItem IsNot Nothing Then
                    m_dtMngItem.Dispose()
                End If
                If m_dtDoctor IsNot Nothing Then
                    m_dtDoctor.Dispose()
                End If
                If m_dtMngStatus IsNot Nothing Then
                    m_dtMngStatus.Dispose()
                End If
                If m_dtMngKeepLct IsNot Nothing Then
                    m_dtMngKeepLct.Dispose()
                End If
                If m_dtLendCmb IsNot Nothing Then
                    m_dtLendCmb.Dispose()
                End If

            Catch ex As Exception
                ErrorProc(ex, True)
            End Try
        Finally
            ' The Finally block detaches the grid and drops every cached reference even when
            ' disposal throws.
            m_pFrm = Nothing

            dgv140LMS110F010.DataSource = Nothing

            m_dtDiv1 = Nothing
            m_dtDiv2 = Nothing
            m_dtMngItem = Nothing
            m_dtDoctor = Nothing
            m_dtMngStatus = Nothing
            m_dtMngKeepLct = Nothing
            m_dtLendCmb = Nothing

        End Try

    End Sub
#End Region

#Region "保存ボタンクリック"
    ''' <summary>
    ''' 保存ボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn006LMS000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn006LMS000F010.Click
        log(logLevel.logNML, "btn006LMS000F010_Click", "保存ボタンクリック Start")

        Try

            ' All of the save work happens in UpdProc. This handler only adds logging and error
            ' reporting.
            UpdProc()

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub
#End Region

#Region "削除クリック"
    ''' <summary>
    ''' 削除クリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn007LMS000F010_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn007LMS000F010.Click
        log(logLevel.logNML, "btn007LMS000F010_Click", "削除ボタンクリック Start")

        Try

            ' All of the delete work happens in DelProc. This handler only adds logging and error
            ' reporting.
            DelProc()

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub
#End Region

#Region "データグリッドダブルクリック時"
    ''' <summary>
    ''' データグリッドダブルクリック時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgv140LMS110F010_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv140LMS110F010.CellDoubleClick

        log(logLevel.logNML, "dgv140LMS110F010_CellDoubleClick", "管理物管理状況一覧データグリッドダブルクリック Start")

        Try
            'データグリッド行ヘッダー、列ヘッダーをダブルクリックした場合は処理抜け
            If e.RowIndex <= -1 OrElse e.ColumnIndex <= -1 Then
                Return
            End If

            'キー項目のクリア
            delInputPrimaryKey()

            '値を基本情報に設定する
            setInput(CType(Me.dgv140LMS110F010.CurrentRow.DataBoundItem, DataRowView).Row)

            ' The code just loaded is recorded here. When focus then leaves cmb002, Validated
            ' finds no change and does not wipe the loaded values with setInput(Nothing).
            m_preMngItemCd = cmb002LMS110F010.Text
            cmb002LMS110F010.Select()

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub
#End Region

#Region "管理物コードフォーカス"
    ''' <summary>
    ''' The text taken here is the snapshot that Validated compares against when focus leaves the
    ''' combo.
    ''' </summary>
    Private Sub cmb002LMS110F010_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb002LMS110F010.GotFocus
        If Me.IsDisposed OrElse m_Load Then
            Return
        End If
        log(logLevel.logNML, "cmb002LMS110F010_GotFocus", "管理物コードフォーカス Start")

        Try
            m_preMngItemCd = cmb002LMS110F010.Text
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub
#End Region

#Region "管理物コンボ選択"
    ''' <summary>
    ''' 管理物コンボ選択
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmb002LMS110F010_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb002LMS110F010.Validated

        log(logLevel.logNML, "cmb002LMS110F010_Validated", "管理物コンボ選択 Start")

        '再描画停止
        Me.SuspendLayout()

        Try

            ' Example: the combo held "A01" when it took focus and the user picks "A02". The basic
            ' inputs are cleared, the snapshot becomes "A02", and focus moves to the group box. If
            ' the text is unchanged, nothing happens.
            If m_preMngItemCd <> cmb002LMS110F010.Text Then
                '基本部テキストボックス初期化
                setInput(Nothing)
                m_preMngItemCd = cmb002LMS110F010.Text

                selGridRecord(0, 0)
                grp004LMS110F010.Select()
            End If

        Catch ex As Exception
            ErrorProc(ex, True)
        Finally
            Me.ResumeLayout()
        End Try

    End Sub
#End Region

#Region "データグリッドヘッダークリック時(ソート時)"
    ''' <summary>
    ''' Despite the region title, this handler opens the staff form in search mode. The target combo
    ''' and label are passed by name, together with the combo's DoctorFlg.
    ''' </summary>
    Private Sub btn086LMS110F010_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn086LMS110F010.Click

        log(logLevel.logNML, "btn086LMS110F010_Click", "データグリッドヘッダークリック時(ソート時) Start")

        Try

            m_cliStaff.dspStaffForm(Me, cmb089LMS110F010.Name, lbl090LMS110F010.Name, clsStaff.Enum_DspMode.DSPMODE_SEARCH, cmb089LMS110F010.DoctorFlg)

        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub
#End Region

#Region "医師選択"
    ''' <summary>
    ''' Both doctor radios share this handler, and it has no m_Load guard. The staff search button
    ''' can take input only while rdo088 is checked.
    ''' </summary>
    Private Sub rdoDoctor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdo088LMS110F010.CheckedChanged, rdo091LMS110F010.CheckedChanged

        ' The handler logs only when the form itself can take focus.
        If Me.CanFocus = True Then
            log(logLevel.logNML, "rdoDoctor_CheckedChanged", "医師選択 STARt")
        End If

        Try
            btn086LMS110F010.CanInput = rdo088LMS110F010.Checked
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try

    End Sub
#End Region

#Region "管理状況変更時"
    ''' <summary>
    ''' This handler has no m_Load guard. It returns when the combo is unbound or has no selection,
    ''' which is index -1.
    ''' </summary>
    Private Sub cmb134LMS110F010_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb134LMS110F010.SelectedIndexChanged
        log(logLevel.logNML, "cmb134LMS110F010_SelectedIndexChanged", "管理状況変更時 Start")

        Try

            If cmb134LMS110F010.DataSource Is Nothing Then
                Return
            End If

            If cmb134LMS110F010.SelectedIndex <= -1 Then
                Return
            End If

            Dim dtWork As DataTable
            dtWork = DirectCast(cmb134LMS110F010.DataSource, DataTable)

            ' SelectedIndex is used directly as a row index, so this relies on the DataSource
            ' being the DataTable itself in its own row order. Example: FIXED_CD1 "1" with
            ' FIXED_CD2 "1" gives black, while FIXED_CD1 "1" with FIXED_CD2 "0", or FIXED_CD1 "2"
            ' with any FIXED_CD2, gives the required color.
            If dtWork.Rows(cmb134LMS110F010.SelectedIndex).Item("FIXED_CD1").ToString = "2" OrElse dtWork.Rows(cmb134LMS110F010.SelectedIndex).Item("FIXED_CD2").ToString <> "1" Then
                lbl119LMS110F010.ForeColor = XCM.clsConst.CST_REQUIRED_COLOR
            Else
                lbl119LMS110F010.ForeColor = Color.Black
            End If

            ' Only FIXED_CD3 "3" forces rdo121 on and clears cmb122. Any other value leaves both
            ' as the user set them.
            If dtWork.Rows(cmb134LMS110F010.SelectedIndex).Item("FIXED_CD3").ToString = "3" Then
                rdo121LMS110F010.Checked = True
                cmb122LMS110F010.Text = Nothing
            End If

            ' This only drops the local reference. The table remains owned by the combo.
            dtWork = Nothing
        Catch ex As Exception
            ErrorProc(ex, True)
        End Try
    End Sub
#End Region


End Class

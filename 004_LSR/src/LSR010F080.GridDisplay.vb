' Manages the list grid dgv001LSR010F080 and the DataTable bound to it: the checkbox column, the
' current row's keys, row and status colours taken from colour codes in the data, columns removed
' when no item gives them a title, and birth-date text. setGridCheck writes SELECTED into every
' row and then calls setGridColor. setGridColor works out each row's colours and passes the status
' colour on to setMngStatusGridColor. setColumns removes columns by name and clears the matching
' flgDisp_ fields, which the rest of the class shares. setBirthDayFormat edits whatever DataTable
' it is given, and nothing here binds that table to the grid.
Imports XSP
Imports XCM
Imports PRINELIN.PRINELIN010F060
Imports System.Globalization

Partial Public Class LSR010F080
    Inherits LSR000F020

    ''' <summary>
    ''' 一覧にチェックがあるか確認
    ''' </summary>
    Private Function chkListCheck() As Boolean

        ' Returns True when at least one row of the bound DataTable has SELECTED equal to -1, and
        ' False when no row does, an empty table included. Any error, such as a DataSource that is
        ' not a DataTable, is rethrown to the caller.
        log(clsSysMst.logLevel.logDBG, "chkListCheck", "一覧にチェックがあるか確認 START")

        Dim chkList() As DataRow

        Try

            ' The filter runs on the DataTable itself, not on the grid rows, so it also counts
            ' rows that a RowFilter on the table's view hides from the grid.
            chkList = CType(dgv001LSR010F080.DataSource, DataTable).Select("SELECTED=" & -1)

            If chkList.Length > 0 Then
                Return True
            End If

            Return False

        Catch ex As Exception
            Throw
        Finally
            chkList = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Copies the patient number, management item code and serial number of the grid's current row
    ''' into the pShownValue fields, and sets the show mode to reference. If there is no current
    ''' row, it returns and leaves those fields as they were.
    ''' </summary>
    Private Sub setHedderLabel()

        log(clsSysMst.logLevel.logDBG, "setHedderLabel", "ヘッダーラベル設定 START")

        Dim _PATIENTNO As String = Nothing
        Dim _MNGITEMCD As String = Nothing
        Dim _SERIALNO As String = Nothing

        Dim _Row As String = Nothing

        Dim _BindMngr As BindingManagerBase = Nothing
        Dim _CurRowView As DataRowView = Nothing
        Dim _CurRow As DataRow = Nothing

        Try

            If Not dgv001LSR010F080 Is Nothing Then

                _Row = getCurrentRow(dgv001LSR010F080)

                ' getCurrentRow gives -1 for an empty grid or one with no current row. Exit Sub
                ' still passes through Finally, so ResumeLayout runs on this path too.
                If _Row = -1 Then
                    Exit Sub
                End If

                '現在の行データを取得
                _BindMngr = dgv001LSR010F080.BindingContext(dgv001LSR010F080.DataSource, dgv001LSR010F080.DataMember)
                ' The binding manager for the grid's DataSource and DataMember follows the grid's
                ' current position. Its Current item is a DataRowView, which leads to the
                ' underlying DataRow even when the grid shows a sorted view.
                _CurRowView = _BindMngr.Current
                _CurRow = _CurRowView.Row

                With _CurRow
                    _PATIENTNO = .Item("PATIENT_NO").ToString
                    _MNGITEMCD = .Item("MNGITEM_CD").ToString
                    _SERIALNO = .Item("SERIAL_NO").ToString
                End With

                pShownValuePatientNo = _PATIENTNO
                pShownValueMngitem = _MNGITEMCD
                ' CInt needs SERIAL_NO to hold a number. An empty or non-numeric value throws, and
                ' the Catch rethrows it, but the patient number and item code fields assigned just
                ' above keep their new values.
                pShownValueSerialNo = CInt(_SERIALNO)
                pShownValueFuncMode = Enum_ShowMode.eReference

            End If

        Catch ex As Exception
            Throw

        Finally

            ' Runs on every exit: a normal end, the early return, or a rethrown error.
            Me.ResumeLayout()

            '解放
            _BindMngr = Nothing
            _CurRowView = Nothing
            _CurRow = Nothing

            _PATIENTNO = Nothing
            _MNGITEMCD = Nothing
            _SERIALNO = Nothing

            _Row = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' Returns the current row's index, or -1 when the grid has no rows or no current row. The
    ''' index is the row's position in the grid as displayed, not its position in the DataTable.
    ''' </summary>
    Private Function getCurrentRow(ByVal dgv As DataGridView) As Integer

        Try
            If dgv.Rows.Count = 0 OrElse dgv.CurrentRow Is Nothing Then
                Return -1
            Else
                getCurrentRow = dgv.CurrentRow.Index

            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 一覧の選択状態を設定する
    ''' </summary>
    ''' <param name="pCheck">選択状態</param>
    Private Sub setGridCheck(ByVal pCheck As clsConst.Enum_CheckBox_Flg)
        ' Writes pCheck into SELECTED of every row in the bound DataTable, commits the change, and
        ' then repaints through setGridColor.
        log(clsSysMst.logLevel.logDBG, "setGridCheck", "選択状態セット START")

        Try
            For intLoop As Integer = 0 To CType(dgv001LSR010F080.DataSource, DataTable).Rows.Count - 1
                CType(dgv001LSR010F080.DataSource, DataTable).Rows(intLoop).Item("SELECTED") = pCheck
            Next

            ' AcceptChanges marks every row Unchanged, so checking or unchecking all rows does not
            ' stay as pending edits in the table's change tracking.
            CType(dgv001LSR010F080.DataSource, DataTable).AcceptChanges()

            '一覧カラー設定
            setGridColor()

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' For each grid row, sets the row background from MNG_COLOR_CD_R/G/B and the management status
    ''' cells' text from MNGSTATUS_COLOR_CD_R/G/B of its bound DataRow. When any part of a code is
    ''' missing or not numeric, it falls back to colorBack or colorFore. Example: item codes 255,
    ''' 230, 200 give the row a background of Color.FromArgb(255, 230, 200). Status codes "x", 0, 0
    ''' fail IsNumeric, so the status text stays colorFore.
    ''' </summary>
    Private Sub setGridColor()

        log(clsSysMst.logLevel.logDBG, "setGridColor", "グリッドのカラー設定 START")

        Dim _dgvcs As DataGridViewCellStyle = Nothing
        Dim _dgvr As DataGridViewRow
        Dim _Colorfore As Color = colorBack
        Dim _Rowv As DataRow = Nothing
        Dim intCounter As Integer = 0

        Try
            ' One style object serves as a scratch holder for every row. Only its two colours are
            ' copied onto each row, so no row holds this shared instance.
            _dgvcs = New DataGridViewCellStyle

            For Each _dgvr In dgv001LSR010F080.Rows

                intCounter += 1
                ' Both colours are reset at the start of each pass, so one row's item colour
                ' cannot carry over to the next row.
                _dgvcs.ForeColor = colorFore
                _dgvcs.BackColor = colorBack

                _Colorfore = colorFore
                ' Each grid row must be bound to a DataRowView, because the colour codes are read
                ' from its DataRow.
                _Rowv = CType(_dgvr.DataBoundItem, DataRowView).Row

                '管理番号インジケーター色設定（見た目で判断しやすいようにインジケータの色を設定した）
                If IsNumeric(_Rowv("MNG_COLOR_CD_R").ToString) AndAlso IsNumeric(_Rowv("MNG_COLOR_CD_G").ToString) AndAlso IsNumeric(_Rowv("MNG_COLOR_CD_B").ToString) Then
                    ' All three parts have passed IsNumeric, but Color.FromArgb also needs each
                    ' one between 0 and 255. Otherwise it throws ArgumentException, which is
                    ' rethrown, and the rows after this one are not coloured.
                    _Colorfore = Color.FromArgb(CInt(_Rowv("MNG_COLOR_CD_R").ToString), CInt(_Rowv("MNG_COLOR_CD_G").ToString), CInt(_Rowv("MNG_COLOR_CD_B").ToString))
                    ' The item colour fills the row background only. The status text goes back
                    ' to the default text colour unless a status colour follows.
                    _dgvcs.BackColor = _Colorfore
                    _Colorfore = colorFore
                End If

                '管理状況の色設定
                If IsNumeric(_Rowv("MNGSTATUS_COLOR_CD_R").ToString) AndAlso IsNumeric(_Rowv("MNGSTATUS_COLOR_CD_G").ToString) AndAlso IsNumeric(_Rowv("MNGSTATUS_COLOR_CD_B").ToString) Then
                    ' The status colour goes only to the status cells through
                    ' setMngStatusGridColor. The row's other cells keep the text colour in
                    ' _dgvcs.ForeColor.
                    _Colorfore = Color.FromArgb(CInt(_Rowv("MNGSTATUS_COLOR_CD_R").ToString), CInt(_Rowv("MNGSTATUS_COLOR_CD_G").ToString), CInt(_Rowv("MNGSTATUS_COLOR_CD_B").ToString))
                End If

                'Rowの色設定
                _dgvr.DefaultCellStyle.ForeColor = _dgvcs.ForeColor
                _dgvr.DefaultCellStyle.BackColor = _dgvcs.BackColor

                '管理状況項目再設定
                setMngStatusGridColor(_dgvr, _Colorfore)

            Next

        Catch ex As Exception
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' 管理項目・貸出時フリー項目の設定より表示列の制御
    ''' </summary>
    Private Sub setColumns()

        ' Removes the grid columns of optional fields that no management item or lend free item
        ' gives a title, and sets the matching flgDisp_ field to False. It only ever sets these
        ' flags to False and never back to True. Columns.Remove by name throws ArgumentException
        ' for a column that is already gone, so this can run only once per grid.
        log(clsSysMst.logLevel.logDBG, "setColumns", "表示列の制御 START")

        Dim _clsMngItemDat As clsLTM_MNGITEM = Nothing           '管理項目取得クラス
        Dim _clstLendDat As clsLTM_LENDFREEITEM = Nothing        '貸出時フリー項目
        Dim _datMngItem As DataTable = Nothing
        Dim _selDtrArr() As DataRow
        Dim _datLendData As datLTM_LENDFREEITEMOneRec = Nothing
        Dim _clms As DataGridViewColumnCollection

        Try

            _clsMngItemDat = New clsLTM_MNGITEM
            _clstLendDat = New clsLTM_LENDFREEITEM

            ''一覧表示部
            ''管理項目を取得し列の有無を決定する
            _datMngItem = _clsMngItemDat.getMngItemList

            ' With a table, each column group is decided on its own below. With Nothing, every
            ' optional management item column is removed in the Else branch.
            If Not _datMngItem Is Nothing Then
                ''病歴
                _selDtrArr = _datMngItem.Select("BYOREKITITLE IS NOT NULL")

                ' Select returns the items whose title is set, and a group is kept when at least
                ' one item has one. Example: with three items whose BYOREKITITLE values are
                ' Nothing, Nothing and some text, the column stays; if all three are Nothing, it
                ' is removed.
                If _selDtrArr.Length = 0 Then
                    dgv001LSR010F080.Columns.Remove(CST_CLM_BYOREKI)
                    flgDisp_Byoreki = False
                End If

                ''分類1
                _selDtrArr = _datMngItem.Select("DIV1TITLE IS NOT NULL")

                If _selDtrArr.Length = 0 Then
                    dgv001LSR010F080.Columns.Remove(CST_CLM_DIV1_CD)
                    dgv001LSR010F080.Columns.Remove(CST_CLM_DIV1_NM)
                    dgv001LSR010F080.Columns.Remove(CST_CLM_DIV1_RNM)
                    dgv001LSR010F080.Columns.Remove(CST_CLM_DIV1_DSP)

                    flgDisp_Div1 = False
                End If

                ''分類2
                _selDtrArr = _datMngItem.Select("DIV2TITLE IS NOT NULL")

                If _selDtrArr.Length = 0 Then
                    dgv001LSR010F080.Columns.Remove(CST_CLM_DIV2_CD)
                    dgv001LSR010F080.Columns.Remove(CST_CLM_DIV2_NM)
                    dgv001LSR010F080.Columns.Remove(CST_CLM_DIV2_RNM)
                    dgv001LSR010F080.Columns.Remove(CST_CLM_DIV2_DSP)

                    flgDisp_Div2 = False
                End If

                ''日付1
                _selDtrArr = _datMngItem.Select("DATE1TITLE IS NOT NULL")

                If _selDtrArr.Length = 0 Then
                    dgv001LSR010F080.Columns.Remove(CST_CLM_DATE1)
                    flgDisp_Date1 = False
                End If

                ''日付2
                _selDtrArr = _datMngItem.Select("DATE2TITLE IS NOT NULL")

                If _selDtrArr.Length = 0 Then
                    dgv001LSR010F080.Columns.Remove(CST_CLM_DATE2)
                    flgDisp_Date2 = False
                End If

                ''管理項目コンボボックス1
                _selDtrArr = _datMngItem.Select("MNGITEMCMB1TITLE IS NOT NULL")

                If _selDtrArr.Length = 0 Then
                    dgv001LSR010F080.Columns.Remove(CST_CLM_MCMB1_CD)
                    dgv001LSR010F080.Columns.Remove(CST_CLM_MCMB1_NM)
                    dgv001LSR010F080.Columns.Remove(CST_CLM_MCMB1_RNM)
                    dgv001LSR010F080.Columns.Remove(CST_CLM_MCMB1_DSP)

                    flgDisp_MCmb1 = False
                End If

                ''管理項目コンボボックス2
                _selDtrArr = _datMngItem.Select("MNGITEMCMB2TITLE IS NOT NULL")

                If _selDtrArr.Length = 0 Then
                    dgv001LSR010F080.Columns.Remove(CST_CLM_MCMB2_CD)
                    dgv001LSR010F080.Columns.Remove(CST_CLM_MCMB2_NM)
                    dgv001LSR010F080.Columns.Remove(CST_CLM_MCMB2_RNM)
                    dgv001LSR010F080.Columns.Remove(CST_CLM_MCMB2_DSP)

                    flgDisp_MCmb2 = False
                End If

                ''管理項目テキスト1
                _selDtrArr = _datMngItem.Select("MNGITEMTEXT1TITLE IS NOT NULL")

                If _selDtrArr.Length = 0 Then
                    dgv001LSR010F080.Columns.Remove(CST_CLM_MTEXT1)
                    flgDisp_MText1 = False
                End If

                ''管理項目テキスト2
                _selDtrArr = _datMngItem.Select("MNGITEMTEXT2TITLE IS NOT NULL")

                If _selDtrArr.Length = 0 Then
                    dgv001LSR010F080.Columns.Remove(CST_CLM_MTEXT2)
                    flgDisp_MText2 = False
                End If

                ''管理項目チェックボックス1
                _selDtrArr = _datMngItem.Select("MNGITEMCHK1TITLE IS NOT NULL")

                If _selDtrArr.Length = 0 Then
                    dgv001LSR010F080.Columns.Remove(CST_CLM_MCHK1)
                    flgDisp_MChk1 = False
                End If

                ''管理項目チェックボックス2
                _selDtrArr = _datMngItem.Select("MNGITEMCHK2TITLE IS NOT NULL")

                If _selDtrArr.Length = 0 Then
                    dgv001LSR010F080.Columns.Remove(CST_CLM_MCHK2)
                    flgDisp_MChk2 = False
                End If

                ''管理項目チェックボックス3
                _selDtrArr = _datMngItem.Select("MNGITEMCHK3TITLE IS NOT NULL")

                If _selDtrArr.Length = 0 Then
                    dgv001LSR010F080.Columns.Remove(CST_CLM_MCHK3)
                    flgDisp_MChk3 = False
                End If

                ''管理項目チェックボックス4
                _selDtrArr = _datMngItem.Select("MNGITEMCHK4TITLE IS NOT NULL")

                If _selDtrArr.Length = 0 Then
                    dgv001LSR010F080.Columns.Remove(CST_CLM_MCHK4)
                    flgDisp_MChk4 = False
                End If

                ''担当医表示の管理項目が無い場合、非表示にする
                _selDtrArr = _datMngItem.Select("DOCTORDSP_FLG = " & 0)

                ' Unlike the title checks, this group is kept only when some item has
                ' DOCTORDSP_FLG equal to 0. The column named c42001LSR010F080 is removed together
                ' with the doctor columns.
                If _selDtrArr.Length = 0 Then
                    dgv001LSR010F080.Columns.Remove(CST_CLM_DOCTOR_CD)
                    dgv001LSR010F080.Columns.Remove(CST_CLM_DOCTOR_NM)
                    dgv001LSR010F080.Columns.Remove("c42001LSR010F080")

                    flgDisp_Doctor = False
                End If

                ''管理項目テキスト3
                _selDtrArr = _datMngItem.Select("MNGITEMTEXT3TITLE IS NOT NULL")

                If _selDtrArr.Length = 0 Then
                    dgv001LSR010F080.Columns.Remove(CST_CLM_MTEXT3)
                    flgDisp_MText3 = False
                End If

            Else
                '取得できなかった場合はすべての列を削除する
                dgv001LSR010F080.Columns.Remove(CST_CLM_BYOREKI)         '病歴

                dgv001LSR010F080.Columns.Remove(CST_CLM_DIV1_CD)         ''分類１
                dgv001LSR010F080.Columns.Remove(CST_CLM_DIV1_NM)
                dgv001LSR010F080.Columns.Remove(CST_CLM_DIV1_RNM)
                dgv001LSR010F080.Columns.Remove(CST_CLM_DIV1_DSP)

                dgv001LSR010F080.Columns.Remove(CST_CLM_DIV2_CD)         ''分類２
                dgv001LSR010F080.Columns.Remove(CST_CLM_DIV2_NM)
                dgv001LSR010F080.Columns.Remove(CST_CLM_DIV2_RNM)
                dgv001LSR010F080.Columns.Remove(CST_CLM_DIV2_DSP)

                dgv001LSR010F080.Columns.Remove(CST_CLM_DATE1)             ''日付1
                dgv001LSR010F080.Columns.Remove(CST_CLM_DATE2)             ''日付2

                dgv001LSR010F080.Columns.Remove(CST_CLM_MCMB1_CD)          ''管理項目コンボボックス１
                dgv001LSR010F080.Columns.Remove(CST_CLM_MCMB1_NM)
                dgv001LSR010F080.Columns.Remove(CST_CLM_MCMB1_RNM)
                dgv001LSR010F080.Columns.Remove(CST_CLM_MCMB1_DSP)
                dgv001LSR010F080.Columns.Remove(CST_CLM_MCMB2_CD)          ''管理項目コンボボックス２
                dgv001LSR010F080.Columns.Remove(CST_CLM_MCMB2_NM)
                dgv001LSR010F080.Columns.Remove(CST_CLM_MCMB2_RNM)
                dgv001LSR010F080.Columns.Remove(CST_CLM_MCMB2_DSP)

                dgv001LSR010F080.Columns.Remove(CST_CLM_MTEXT1)          ''管理項目テキスト1
                dgv001LSR010F080.Columns.Remove(CST_CLM_MTEXT2)          ''管理項目テキスト2

                dgv001LSR010F080.Columns.Remove(CST_CLM_MCHK1)            ''管理項目チェックボックス1
                dgv001LSR010F080.Columns.Remove(CST_CLM_MCHK2)            ''管理項目チェックボックス2
                dgv001LSR010F080.Columns.Remove(CST_CLM_MCHK3)            ''管理項目チェックボックス3
                dgv001LSR010F080.Columns.Remove(CST_CLM_MCHK4)            ''管理項目チェックボックス4
                dgv001LSR010F080.Columns.Remove(CST_CLM_DOCTOR_CD)        ''担当医コード
                dgv001LSR010F080.Columns.Remove(CST_CLM_DOCTOR_NM)        ''担当医名
                dgv001LSR010F080.Columns.Remove("c42001LSR010F080")

                dgv001LSR010F080.Columns.Remove(CST_CLM_MTEXT3)          ''管理項目テキスト3

                flgDisp_Byoreki = False

                flgDisp_Div1 = False
                flgDisp_Div2 = False

                flgDisp_Date1 = False
                flgDisp_Date2 = False

                flgDisp_MCmb1 = False
                flgDisp_MCmb2 = False

                flgDisp_MText1 = False
                flgDisp_MText2 = False

                flgDisp_MChk1 = False
                flgDisp_MChk2 = False
                flgDisp_MChk3 = False
                flgDisp_MChk4 = False

                flgDisp_Doctor = False

                flgDisp_MText3 = False

            End If

            ''以下はレイアウトの制御
            ''左　枠（固定項目）
            setLHedColor(CST_CLM_SLIP_CD)
            ' setLHedColor runs on each fixed left-side column, the lend free item columns
            ' included, while all of them still exist. The lend free item removal below comes
            ' after these calls, so these calls must stay ahead of it.
            setLHedColor(CST_CLM_LENDAIM_CD)
            setLHedColor(CST_CLM_LENDAIM_NM)
            setLHedColor(CST_CLM_LENDAIM_RNM)
            setLHedColor(CST_CLM_LENDAIM_DSP)
            setLHedColor(CST_CLM_LENDLCT_CD)
            setLHedColor(CST_CLM_LENDLCT_NM)
            setLHedColor(CST_CLM_LENDLCT_DSP)
            setLHedColor(CST_CLM_ISSUE_DT)
            setLHedColor(CST_CLM_EXPECTBACK_DT)
            setLHedColor(CST_CLM_URGEDBACK_DT)
            setLHedColor(CST_CLM_BACK_DT)
            setLHedColor(CST_CLM_BORROWER_DIV_CD)
            setLHedColor(CST_CLM_BORROWER_DIV_NM)
            setLHedColor(CST_CLM_BORROWER_DIV_RNM)
            setLHedColor(CST_CLM_BORROWER_DIV_DSP)
            setLHedColor(CST_CLM_BORROWER_CD)
            setLHedColor(CST_CLM_BORROWER_NM)
            setLHedColor(CST_CLM_BORROWER_DSP)
            setLHedColor(CST_CLM_TAKER_DIV_CD)
            setLHedColor(CST_CLM_TAKER_DIV_NM)
            setLHedColor(CST_CLM_TAKER_DIV_RNM)
            setLHedColor(CST_CLM_TAKER_DIV_DSP)
            setLHedColor(CST_CLM_TAKER_CD)
            setLHedColor(CST_CLM_TAKER_NM)
            setLHedColor(CST_CLM_TAKER_DSP)

            setLHedColor(CST_CLM_LENDCLERK_CD)
            setLHedColor(CST_CLM_LENDCLERK_NM)
            setLHedColor(CST_CLM_LENDCLERK_DSP)

            '返却時
            setLHedColor(CST_CLM_PERSONOFBACK_CD)
            setLHedColor(CST_CLM_PERSONOFBACK_NM)
            setLHedColor(CST_CLM_PERSONOFBACK_DSP)

            setLHedColor(CST_CLM_BACKCLERK_CD)
            setLHedColor(CST_CLM_BACKCLERK_NM)
            setLHedColor(CST_CLM_BACKCLERK_DSP)

            ''貸出時フリー項目
            setLHedColor(CST_CLM_LCMB1_CD)
            setLHedColor(CST_CLM_LCMB1_NM)
            setLHedColor(CST_CLM_LCMB1_RNM)
            setLHedColor(CST_CLM_LCMB1_DSP)
            setLHedColor(CST_CLM_LCMB2_CD)
            setLHedColor(CST_CLM_LCMB2_NM)
            setLHedColor(CST_CLM_LCMB2_RNM)
            setLHedColor(CST_CLM_LCMB2_DSP)
            setLHedColor(CST_CLM_LTEXT1)
            setLHedColor(CST_CLM_LTEXT2)
            setLHedColor(CST_CLM_LCHK1)
            setLHedColor(CST_CLM_LCHK2)

            '貸出理由
            setLHedColor(CST_CLM_LENDREMARKS)

            ''貸出フリー項目テーブル取得
            _datLendData = _clstLendDat.getLendFreeItemOneRec()

            ' _clms is the grid's own column collection, so a removal through it takes the column
            ' out of the grid.
            _clms = dgv001LSR010F080.Columns

            ' One record holds the titles of the six lend free items. Each title that is Nothing
            ' or empty removes its columns, and a missing record removes them all.
            If Not _datLendData Is Nothing Then
                ''タイトル１が空の場合は列を削除する
                If String.IsNullOrEmpty(_datLendData.LENDCMB1TITLE_NM) = True Then
                    _clms.Remove(CST_CLM_LCMB1_CD)
                    _clms.Remove(CST_CLM_LCMB1_NM)
                    _clms.Remove(CST_CLM_LCMB1_RNM)
                    _clms.Remove(CST_CLM_LCMB1_DSP)

                    flgDisp_LCmb1 = False
                End If

                ''タイトル２が空の場合は列を削除する
                If String.IsNullOrEmpty(_datLendData.LENDCMB2TITLE_NM) = True Then
                    _clms.Remove(CST_CLM_LCMB2_CD)
                    _clms.Remove(CST_CLM_LCMB2_NM)
                    _clms.Remove(CST_CLM_LCMB2_RNM)
                    _clms.Remove(CST_CLM_LCMB2_DSP)

                    flgDisp_LCmb2 = False
                End If

                ''タイトル１が空の場合は列を削除する
                If String.IsNullOrEmpty(_datLendData.LENDTEXT1TITLE_NM) = True Then
                    _clms.Remove(CST_CLM_LTEXT1)

                    flgDisp_LText1 = False
                End If

                ''タイトル２が空の場合は列を削除する
                If String.IsNullOrEmpty(_datLendData.LENDTEXT2TITLE_NM) = True Then
                    _clms.Remove(CST_CLM_LTEXT2)

                    flgDisp_LText2 = False
                End If

                ''タイトル１が空の場合は列を削除する
                If String.IsNullOrEmpty(_datLendData.LENDCHK1TITLE_NM) = True Then
                    _clms.Remove(CST_CLM_LCHK1)

                    flgDisp_LChk1 = False
                End If

                ''タイトル２が空の場合は列を削除する
                If String.IsNullOrEmpty(_datLendData.LENDCHK2TITLE_NM) = True Then
                    _clms.Remove(CST_CLM_LCHK2)

                    flgDisp_LChk2 = False
                End If


            Else
                ''取得不可の場合、貸出時フリー項目の列を削除する
                _clms.Remove(CST_CLM_LCMB1_CD)
                _clms.Remove(CST_CLM_LCMB1_NM)
                _clms.Remove(CST_CLM_LCMB1_RNM)
                _clms.Remove(CST_CLM_LCMB1_DSP)

                _clms.Remove(CST_CLM_LCMB2_CD)
                _clms.Remove(CST_CLM_LCMB2_NM)
                _clms.Remove(CST_CLM_LCMB2_RNM)
                _clms.Remove(CST_CLM_LCMB2_DSP)

                _clms.Remove(CST_CLM_LTEXT1)
                _clms.Remove(CST_CLM_LTEXT2)

                _clms.Remove(CST_CLM_LCHK1)
                _clms.Remove(CST_CLM_LCHK2)

                flgDisp_LCmb1 = False
                flgDisp_LCmb2 = False

                flgDisp_LChk1 = False
                flgDisp_LChk2 = False

                flgDisp_LText1 = False
                flgDisp_LText2 = False

            End If

            _clms = Nothing

        Catch ex As Exception
            Throw
        Finally
            ' Only the management item table is disposed here. The lend record and both loader
            ' objects are just released.
            If Not _datMngItem Is Nothing Then
                _datMngItem.Dispose()
            End If

            _datLendData = Nothing
            _datMngItem = Nothing
            _selDtrArr = Nothing
            _clsMngItemDat = Nothing
            _clstLendDat = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' 生年月日の再設定
    ''' </summary>
    ''' <param name="datData">一覧データ</param>
    Private Sub setBirthDayFormat(ByVal datData As DataTable)

        ' Rewrites each BIRTH_DT that is non-empty and passes IsDate as era text, but only when
        ' the display format setting equals the Japanese-era value. Otherwise the rows keep their
        ' values. The new value is a string, so the column must be able to hold text.
        log(clsSysMst.logLevel.logDBG, "setBirthDayFormat", "生年月日の再設定 START")

        Dim _clsCalender As clsCalender = Nothing
        Dim _Clndr As JapaneseCalendar = Nothing
        Dim _nowDt As Date = Now() '計算の基本となる現在日付

        Dim _row As DataRow
        Dim _birthFmt As String

        Try

            _clsCalender = New clsCalender
            ' JapaneseCalendar supplies the year counted within its era. The era prefix comes from
            ' clsCalender.getGengoHalf.
            _Clndr = New JapaneseCalendar

            For Each _row In datData.Rows

                ' Empty values and text that IsDate rejects are skipped, so CDate below never
                ' receives them.
                If String.IsNullOrEmpty(_row.Item("BIRTH_DT").ToString) = False AndAlso IsDate(_row.Item("BIRTH_DT").ToString) = True Then
                    '生年月日に値がある場合

                    '和暦/西暦指定を確認する
                    _birthFmt = clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.DISPLAY_FORMAT_FLG)

                    ' The setting is compared as text with the enum's numeric value written as a
                    ' string. Example: 1990-03-15 gives the getGengoHalf prefix, then
                    ' JapaneseCalendar year 2 padded to "02", then "/", then "03/15" from Format
                    ' where the date separator is "/".
                    If _birthFmt = CStr(clsConst.Enum_LocalDate_Flg.JapaneseEra) Then
                        '和暦指定の場合は和暦に変換する
                        _row.Item("BIRTH_DT") = _
                                _clsCalender.getGengoHalf(CDate(_row.Item("BIRTH_DT").ToString)) & _Clndr.GetYear(CDate(_row.Item("BIRTH_DT").ToString)).ToString("00") & _
                                "/" & Format(CDate(_row.Item("BIRTH_DT").ToString), "MM/dd")


                    End If

                End If

            Next

            ' Commits the rewritten values so the rows are not left marked Modified.
            datData.AcceptChanges()

        Catch ex As Exception
            Throw
        Finally

            ' clsCalender is disposed whether the loop finished or failed.
            If Not _clsCalender Is Nothing Then
                _clsCalender.Dispose()
            End If

            _clsCalender = Nothing
            _Clndr = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' 管理状況の色設定
    ''' </summary>
    ''' <param name="pRow">対象行</param>
    ''' <param name="pColor">文字色</param>
    Private Sub setMngStatusGridColor(ByVal pRow As DataGridViewRow, ByVal pColor As Color)
        ' Sets the text colour of the four management status cells in one row. A cell's own Style
        ' takes precedence over the row's DefaultCellStyle from setGridColor, so these cells show
        ' pColor while the rest of the row keeps its text colour. setColumns never removes these
        ' four columns, and Cells by name would throw if one were missing.
        log(clsSysMst.logLevel.logDBG, "setMngStatusGridColor", "管理状況の色設定 START")

        Try

            With pRow
                '管理状況
                .Cells(CST_CLM_MNGSTATUS_CD).Style.ForeColor = pColor
                .Cells(CST_CLM_MNGSTATUS_NM).Style.ForeColor = pColor
                .Cells(CST_CLM_MNGSTATUS_RNM).Style.ForeColor = pColor
                .Cells(CST_CLM_MNGSTATUS_DSPORDER).Style.ForeColor = pColor

            End With

        Catch ex As Exception
            Throw
        End Try

    End Sub

End Class

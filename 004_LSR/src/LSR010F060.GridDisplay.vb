' Drives the list grid dgv001LSR010F060 and its bound DataTable. It copies the current row's
' patient, item and serial keys into the pShownValue properties, marks every row selected or
' unselected, colours rows and status cells from RGB columns, drops optional columns that the item
' masters leave untitled, and rewrites birth dates in era form. setGridCheck recolours through
' setGridColor, which passes each row's status colour to setMngStatusGridColor. setColumns clears
' the flgDisp_ flags it shares with the rest of the class and removes columns by name, so every
' named column must still be present when it runs.
Imports LSR.clsCommonLSR
Imports XCM
Imports XSP
Imports PRINELIN
Partial Public Class LSR010F060
    Inherits LSR000F020


#Region "プロパティ"

#End Region

#Region "メソッド"
#Region "setHedderLabel:ヘッダーラベル設定"
    ''' <summary>
    ''' setHedderLabel:ヘッダーラベル設定
    ''' </summary>
    Private Sub setHedderLabel()
        ' Copies PATIENT_NO, MNGITEM_CD and SERIAL_NO of the bound current row into the
        ' pShownValue properties and picks the function mode from rdo019LSR000F020. When the grid
        ' is Nothing or has no current row, those properties keep their previous values.
        log(clsSysMst.logLevel.logDBG, "setHedderLabel", "ヘッダーラベル設定 START")

        Dim bind_Manager As BindingManagerBase = Nothing
        Dim dRow As DataRow = Nothing
        Dim dRowView As DataRowView = Nothing
        Dim strPateintNo As String = Nothing
        Dim strMngItemNo As String = Nothing
        Dim strSerialNo As String = Nothing
        Dim strCurrentRow As String = Nothing


        Try
            If (Not (dgv001LSR010F060 Is Nothing)) Then
                ' getCurrentRow returns -1 for an empty grid or one without a current row. The
                ' Integer passes through a String and then CDbl, so the -1 test still compares
                ' exactly.
                strCurrentRow = getCurrentRow(dgv001LSR010F060)
                '選択行がない場合、終了
                If CDbl(strCurrentRow) = -1 Then
                    Exit Sub
                End If

                ' The row is read through the binding manager's Current item rather than the
                ' grid's CurrentRow, so it is the item the currency manager points at. The cast
                ' needs the DataSource to yield DataRowView items, as a DataTable does.
                bind_Manager = dgv001LSR010F060.BindingContext.Item(dgv001LSR010F060.DataSource, dgv001LSR010F060.DataMember)
                dRowView = CType(bind_Manager.Current, DataRowView)
                dRow = dRowView.Row

                With dRow
                    ' ToString turns a DBNull field into an empty string, so a missing patient or
                    ' item key is passed on as empty text rather than Nothing.
                    strPateintNo = .Item("PATIENT_NO").ToString
                    strMngItemNo = .Item("MNGITEM_CD").ToString
                    strSerialNo = .Item("SERIAL_NO").ToString

                End With

                pShownValuePatientNo = strPateintNo
                pShownValueMngitem = strMngItemNo
                ' CInt throws InvalidCastException when SERIAL_NO is DBNull (empty text) or not
                ' numeric, and the Catch rethrows it to the caller before the mode is set.
                pShownValueSerialNo = CInt(strSerialNo)

                ' Only a checked rdo019LSR000F020 gives eIns; an unchecked one gives eReference.
                If rdo019LSR000F020.Checked = True Then
                    pShownValueFuncMode = PRINELIN010F060.Enum_ShowMode.eIns
                Else
                    pShownValueFuncMode = PRINELIN010F060.Enum_ShowMode.eReference
                End If

                Exit Sub
            End If

        Catch ex As Exception
            Throw
        Finally
            ' Finally runs on every exit: both Exit Sub paths, the fall-through when the grid is
            ' Nothing, and a rethrown exception. ResumeLayout is therefore called each time this
            ' method returns.
            Me.ResumeLayout()

            bind_Manager = Nothing
            dRowView = Nothing
            dRow = Nothing
            strPateintNo = Nothing
            strMngItemNo = Nothing
            strSerialNo = Nothing
            strCurrentRow = Nothing

        End Try
    End Sub
#End Region

#Region "getCurrentRow:カレント行を返す"
    ''' <summary>
    ''' getCurrentRow:カレント行を返す
    ''' </summary>
    ''' <param name="dgv">グリッド</param>
    ''' <returns>カレント行</returns>
    Private Function getCurrentRow(ByVal dgv As DataGridView) As Integer
        Try
            ' OrElse stops at an empty row collection. CurrentRow can also be Nothing while rows
            ' exist if no cell is current, and both cases yield the -1 sentinel that
            ' setHedderLabel tests.
            If dgv.Rows.Count = 0 OrElse dgv.CurrentRow Is Nothing Then
                'レコードが無ければ-1を返す
                Return -1
            Else
                ' Index is the row's position in the grid's Rows collection, counted from 0, not
                ' its position in the underlying DataTable.
                Return dgv.CurrentRow.Index
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "setGridCheck"
    ''' <summary>
    ''' setGridCheck:選択状態セット
    ''' </summary>
    Private Sub setGridCheck(ByVal pCheck As clsConst.Enum_CheckBox_Flg)
        ' Writes pCheck into the SELECTED column of every row of the DataTable itself and then
        ' reapplies the grid colours. The DataSource must be a DataTable, or the CType casts throw
        ' InvalidCastException.
        log(clsSysMst.logLevel.logDBG, "setGridCheck", "選択状態セット START")

        Try
            ' With zero rows the loop runs no times, and only AcceptChanges and the recolour take
            ' place.
            For intRowCount As Integer = 0 To CType(dgv001LSR010F060.DataSource, DataTable).Rows.Count - 1
                CType(dgv001LSR010F060.DataSource, DataTable).Rows(intRowCount).Item("SELECTED") = pCheck
            Next
            ' AcceptChanges commits the new SELECTED values and returns each row's RowState to
            ' Unchanged, so code that later looks for modified rows will not see these edits.
            Call CType(dgv001LSR010F060.DataSource, DataTable).AcceptChanges()
            ' setGridColor walks every grid row again after the data change and rebuilds both the
            ' row colours and the status cell colours.
            Call setGridColor()
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region
#Region "setGridColor:グリッドのカラー設定"
    ''' <summary>
    ''' setGridColor:グリッドのカラー設定
    ''' </summary>
    Private Sub setGridColor()
        ' For each grid row, sets the default fore colour to colorFore. The back colour becomes
        ' the row's MNG_COLOR_CD R/G/B colour when all three parts are numeric, otherwise
        ' colorBack. The status colour is then passed to setMngStatusGridColor for the status
        ' cells only.
        log(clsSysMst.logLevel.logDBG, "setGridColor", "グリッドのカラー設定 START")

        Dim wkStyle As DataGridViewCellStyle = Nothing
        Dim pColor As Color = colorBack
        Dim dRow As DataRow = Nothing
        Dim intCount As Integer = 0

        Try

            ' One style object serves as a scratch holder for every row. Its colours are reset at
            ' the top of each pass and copied into the row's own DefaultCellStyle, so no two rows
            ' share a style instance.
            wkStyle = New DataGridViewCellStyle
            For Each rowData As DataGridViewRow In dgv001LSR010F060.Rows
                intCount += 1
                With wkStyle
                    .ForeColor = colorFore
                    .BackColor = colorBack
                    pColor = colorFore

                    ' Each grid row must be bound to a DataRowView. A row with no DataBoundItem
                    ' casts to Nothing, and the Row access then fails.
                    dRow = CType(rowData.DataBoundItem, DataRowView).Row
                    ' All three parts are tested first. If any is empty, DBNull or non-numeric
                    ' text, the row keeps colorBack and no conversion is tried.
                    If IsNumeric(dRow("MNG_COLOR_CD_R").ToString) = True _
                    AndAlso IsNumeric(dRow("MNG_COLOR_CD_G").ToString) = True _
                    AndAlso IsNumeric(dRow("MNG_COLOR_CD_B").ToString) = True Then

                        ' Example: R 255, G 200, B 200 gives Color.FromArgb(255, 200, 200) as the
                        ' back colour. FromArgb throws ArgumentException if any part lies outside
                        ' 0 to 255, and CInt rounds fractional numeric text before that check.
                        pColor = System.Drawing.Color.FromArgb(CInt(dRow("MNG_COLOR_CD_R").ToString), _
                                                               CInt(dRow("MNG_COLOR_CD_G").ToString), _
                                                               CInt(dRow("MNG_COLOR_CD_B").ToString))

                        .BackColor = pColor
                        ' pColor is reset so the management colour never reaches the status cells;
                        ' they get either colorFore or the status colour computed below.
                        pColor = colorFore
                    End If

                    ' The status cells take the status colour when all three parts are numeric.
                    ' Otherwise they keep colorFore.
                    If IsNumeric(dRow("MNGSTATUS_COLOR_CD_R").ToString) = True _
                    AndAlso IsNumeric(dRow("MNGSTATUS_COLOR_CD_G").ToString) = True _
                    AndAlso IsNumeric(dRow("MNGSTATUS_COLOR_CD_B").ToString) = True Then

                        pColor = System.Drawing.Color.FromArgb(CInt(dRow("MNGSTATUS_COLOR_CD_R").ToString), _
                                                               CInt(dRow("MNGSTATUS_COLOR_CD_G").ToString), _
                                                               CInt(dRow("MNGSTATUS_COLOR_CD_B").ToString))
                    End If
                    ' Only the row's DefaultCellStyle is set here. The status cells then receive
                    ' their own Style fore colour, which overrides this row default for those four
                    ' cells.
                    rowData.DefaultCellStyle.ForeColor = .ForeColor
                    rowData.DefaultCellStyle.BackColor = .BackColor

                    setMngStatusGridColor(rowData, pColor) '管理状況列のみ

                End With
            Next
            Exit Sub
        Catch ex As Exception
            Throw
        Finally
            wkStyle = Nothing
        End Try
    End Sub
#End Region


#Region "setColumns:表示列の制御設定"
    ''' <summary>
    ''' setColumns:表示列の制御設定
    '''   使用する管理項目に存在する項目の一覧を作成し、使用しない場合に項目を削除（列非表示）
    '''   管理項目が使用される場合は、貸出管理情報が使用されるとする
    ''' </summary>
    Private Sub setColumns()
        ' Removes the grid columns of each optional management item group that no row of the item
        ' master list titles, and clears the matching flgDisp_ flag. It then colours the lending
        ' header cells and removes the lending free-item columns whose titles are empty in the
        ' single lend free-item record. This method only ever clears the flags, never sets them.
        log(clsSysMst.logLevel.logDBG, "setColumns", "表示列の制御 START")

        Dim clsLTM_MNGITEM As clsLTM_MNGITEM = Nothing
        Dim clsLTM_LENDFREEITEM As clsLTM_LENDFREEITEM = Nothing
        Dim dtMngItemList As DataTable = Nothing
        Dim drMngItemList() As DataRow = Nothing
        Dim datOrec As datLTM_LENDFREEITEMOneRec = Nothing

        Try
            clsLTM_MNGITEM = New clsLTM_MNGITEM
            clsLTM_LENDFREEITEM = New clsLTM_LENDFREEITEM
            ' A Nothing list leads to the Else branch, which removes every optional item column
            ' and clears all their flags.
            dtMngItemList = clsLTM_MNGITEM.getMngItemList()

            If Not dtMngItemList Is Nothing Then
                '病歴に値が入っていない場合
                drMngItemList = dtMngItemList.Select("BYOREKITITLE IS NOT NULL")
                If drMngItemList.Length = 0 Then
                    ' Columns.Remove by name throws ArgumentException when the column is no longer
                    ' in the grid, so a second run on the same grid fails at the first column
                    ' already removed.
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_BYOREKI)
                    flgDisp_Byoreki = False
                End If
                '分類１に値が入っていない場合
                drMngItemList = dtMngItemList.Select("DIV1TITLE IS NOT NULL")
                If drMngItemList.Length = 0 Then
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_DIV1_CD)
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_DIV1_NM)
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_DIV1_RNM)
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_DIV1_DSP)
                    flgDisp_Div1 = False
                End If
                '分類２に値が入っていない場合
                drMngItemList = dtMngItemList.Select("DIV2TITLE IS NOT NULL")
                If drMngItemList.Length = 0 Then
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_DIV2_CD)
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_DIV2_NM)
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_DIV2_RNM)
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_DIV2_DSP)
                    flgDisp_Div2 = False
                End If
                '日付１に値が入っていない場合
                drMngItemList = dtMngItemList.Select("DATE1TITLE IS NOT NULL")
                If drMngItemList.Length = 0 Then
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_DATE1)
                    flgDisp_Date1 = False
                End If
                '日付２に値が入っていない場合
                drMngItemList = dtMngItemList.Select("DATE2TITLE IS NOT NULL")
                If drMngItemList.Length = 0 Then
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_DATE2)
                    flgDisp_Date2 = False
                End If
                'コンボボックス１に値が入っていない場合
                drMngItemList = dtMngItemList.Select("MNGITEMCMB1TITLE IS NOT NULL")
                If drMngItemList.Length = 0 Then
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_MCMB1_CD)
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_MCMB1_NM)
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_MCMB1_RNM)
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_MCMB1_DSP)
                    flgDisp_MCmb1 = False
                End If
                'コンボボックス２に値が入っていない場合
                drMngItemList = dtMngItemList.Select("MNGITEMCMB2TITLE IS NOT NULL")
                If drMngItemList.Length = 0 Then
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_MCMB2_CD)
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_MCMB2_NM)
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_MCMB2_RNM)
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_MCMB2_DSP)
                    flgDisp_MCmb2 = False
                End If
                '自由項目テキスト１に値が入っていない場合
                drMngItemList = dtMngItemList.Select("MNGITEMTEXT1TITLE IS NOT NULL")
                If drMngItemList.Length = 0 Then
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_MTEXT1)
                    flgDisp_MText1 = False
                End If
                '自由項目テキスト２に値が入っていない場合
                drMngItemList = dtMngItemList.Select("MNGITEMTEXT2TITLE IS NOT NULL")
                If drMngItemList.Length = 0 Then
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_MTEXT2)
                    flgDisp_MText2 = False
                End If
                '自由項目チェック１に値が入っていない場合
                drMngItemList = dtMngItemList.Select("MNGITEMCHK1TITLE IS NOT NULL")
                If drMngItemList.Length = 0 Then
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_MCHK1)
                    flgDisp_MChk1 = False
                End If
                '自由項目チェック２に値が入っていない場合
                drMngItemList = dtMngItemList.Select("MNGITEMCHK2TITLE IS NOT NULL")
                If drMngItemList.Length = 0 Then
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_MCHK2)
                    flgDisp_MChk2 = False
                End If
                '自由項目チェック３に値が入っていない場合
                drMngItemList = dtMngItemList.Select("MNGITEMCHK3TITLE IS NOT NULL")
                If drMngItemList.Length = 0 Then
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_MCHK3)
                    flgDisp_MChk3 = False
                End If
                '自由項目チェック４に値が入っていない場合
                drMngItemList = dtMngItemList.Select("MNGITEMCHK4TITLE IS NOT NULL")
                If drMngItemList.Length = 0 Then
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_MCHK4)
                    flgDisp_MChk4 = False
                End If
                '主治医の表示がされていない場合
                drMngItemList = dtMngItemList.Select("DOCTORDSP_FLG = " & 0)
                If drMngItemList.Length = 0 Then
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_DOCTOR_CD)
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_DOCTOR_NM)
                    Call dgv001LSR010F060.Columns.Remove("c42001LSR010F060")
                    flgDisp_Doctor = False
                End If
                '自由項目テキスト３に値が入っていない場合
                drMngItemList = dtMngItemList.Select("MNGITEMTEXT3TITLE IS NOT NULL")
                If drMngItemList.Length = 0 Then
                    Call dgv001LSR010F060.Columns.Remove(CST_CLM_MTEXT3)
                    flgDisp_MText3 = False
                End If
            Else
                ' Removes the same column set as the branches above, unconditionally. Every one of
                ' these names must still exist in the grid, or Remove throws.
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_BYOREKI)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_DIV1_CD)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_DIV1_NM)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_DIV1_RNM)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_DIV1_DSP)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_DIV2_CD)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_DIV2_NM)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_DIV2_RNM)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_DIV2_DSP)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_DATE1)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_DATE2)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_MCMB1_CD)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_MCMB1_NM)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_MCMB1_RNM)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_MCMB1_DSP)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_MCMB2_CD)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_MCMB2_NM)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_MCMB2_RNM)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_MCMB2_DSP)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_MTEXT1)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_MTEXT2)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_MCHK1)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_MCHK2)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_MCHK3)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_MCHK4)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_DOCTOR_CD)
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_DOCTOR_NM)
                Call dgv001LSR010F060.Columns.Remove("c42001LSR010F060")
                Call dgv001LSR010F060.Columns.Remove(CST_CLM_MTEXT3)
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

            '貸出項目
            Call setLHedColor(CST_CLM_SLIP_CD)          '伝票番号
            Call setLHedColor(CST_CLM_LENDAIM_CD)       '管理区分コード
            Call setLHedColor(CST_CLM_LENDAIM_NM)       '管理区分名称
            Call setLHedColor(CST_CLM_LENDAIM_RNM)      '管理区分略称
            Call setLHedColor(CST_CLM_LENDAIM_DSP)      '管理区分表示名
            Call setLHedColor(CST_CLM_LENDLCT_CD)       '貸出先コード
            Call setLHedColor(CST_CLM_LENDLCT_NM)       '貸出先名称
            Call setLHedColor(CST_CLM_LENDLCT_DSP)      '貸出先表示名
            Call setLHedColor(CST_CLM_ISSUE_DT)         '出庫日
            Call setLHedColor(CST_CLM_EXPECTBACK_DT)    '返却予定日
            Call setLHedColor(CST_CLM_URGEDBACK_DT)     '催促日
            Call setLHedColor(CST_CLM_BACK_DT)          '返却日
            Call setLHedColor(CST_CLM_BORROWER_DIV_CD)  '借入区分コード
            Call setLHedColor(CST_CLM_BORROWER_DIV_NM)  '借入区分名称
            Call setLHedColor(CST_CLM_BORROWER_DIV_RNM) '借入区分略称
            Call setLHedColor(CST_CLM_BORROWER_DIV_DSP) '借入区分表示名
            Call setLHedColor(CST_CLM_BORROWER_CD)      '借入所属コード
            Call setLHedColor(CST_CLM_BORROWER_NM)      '借入所属名称
            Call setLHedColor(CST_CLM_BORROWER_DSP)     '借入所属表示名
            Call setLHedColor(CST_CLM_TAKER_DIV_CD)     '貸出区分コード
            Call setLHedColor(CST_CLM_TAKER_DIV_NM)     '貸出区分名称
            Call setLHedColor(CST_CLM_TAKER_DIV_RNM)    '貸出区分略称
            Call setLHedColor(CST_CLM_TAKER_DIV_DSP)    '貸出区分表示名
            Call setLHedColor(CST_CLM_TAKER_CD)         '貸出者コード
            Call setLHedColor(CST_CLM_TAKER_NM)         '貸出者名称
            Call setLHedColor(CST_CLM_TAKER_DSP)        '貸出者表示名
            Call setLHedColor(CST_CLM_LENDCLERK_CD)     '貸出実施者コード
            Call setLHedColor(CST_CLM_LENDCLERK_NM)     '貸出実施者名称
            Call setLHedColor(CST_CLM_LENDCLERK_DSP)    '貸出実施者表示名
            Call setLHedColor(CST_CLM_PERSONOFBACK_CD)  '返却者コード
            Call setLHedColor(CST_CLM_PERSONOFBACK_NM)  '返却者名称
            Call setLHedColor(CST_CLM_PERSONOFBACK_DSP) '返却者表示名
            Call setLHedColor(CST_CLM_BACKCLERK_CD)     '返却実施者コード
            Call setLHedColor(CST_CLM_BACKCLERK_NM)     '返却実施者名称
            Call setLHedColor(CST_CLM_BACKCLERK_DSP)    '返却実施者表示名
            Call setLHedColor(CST_CLM_LCMB1_CD)         '貸出自由項目コンボボックス１コード
            Call setLHedColor(CST_CLM_LCMB1_NM)         '貸出自由項目コンボボックス１名称
            Call setLHedColor(CST_CLM_LCMB1_RNM)        '貸出自由項目コンボボックス１略称
            Call setLHedColor(CST_CLM_LCMB1_DSP)        '貸出自由項目コンボボックス１表示名
            Call setLHedColor(CST_CLM_LCMB2_CD)         '貸出自由項目コンボボックス２コード
            Call setLHedColor(CST_CLM_LCMB2_NM)         '貸出自由項目コンボボックス２名称
            Call setLHedColor(CST_CLM_LCMB2_RNM)        '貸出自由項目コンボボックス２略称
            Call setLHedColor(CST_CLM_LCMB2_DSP)        '貸出自由項目コンボボックス２表示名
            Call setLHedColor(CST_CLM_LTEXT1)           '貸出自由項目テキスト１
            Call setLHedColor(CST_CLM_LTEXT2)           '貸出自由項目テキスト２
            Call setLHedColor(CST_CLM_LCHK1)            '貸出自由項目チェックボックス１
            Call setLHedColor(CST_CLM_LCHK2)            '貸出自由項目チェックボックス２
            Call setLHedColor(CST_CLM_LENDREMARKS)      '貸出備考
            '貸出自由項目
            datOrec = clsLTM_LENDFREEITEM.getLendFreeItemOneRec()

            ' The header colours above were set on every lending column, including the free-item
            ' ones removed here. That order matters: after removal, Columns(name) returns Nothing
            ' and setLHedColor would fail on it.
            With dgv001LSR010F060.Columns
                ' A Nothing record removes all lending free-item columns. Otherwise a group is
                ' removed when its title is Nothing or empty, which is stricter than the item
                ' master test that keeps empty-string titles.
                If Not (datOrec Is Nothing) Then
                    If String.IsNullOrEmpty(datOrec.LENDCMB1TITLE_NM) = True Then            '貸出自由項目コンボボックス１
                        Call .Remove(CST_CLM_LCMB1_CD)
                        Call .Remove(CST_CLM_LCMB1_NM)
                        Call .Remove(CST_CLM_LCMB1_RNM)
                        Call .Remove(CST_CLM_LCMB1_DSP)
                        flgDisp_LCmb1 = False
                    End If
                    If String.IsNullOrEmpty(datOrec.LENDCMB2TITLE_NM) = True Then            '貸出自由項目コンボボックス２
                        Call .Remove(CST_CLM_LCMB2_CD)
                        Call .Remove(CST_CLM_LCMB2_NM)
                        Call .Remove(CST_CLM_LCMB2_RNM)
                        Call .Remove(CST_CLM_LCMB2_DSP)
                        flgDisp_LCmb2 = False
                    End If
                    If String.IsNullOrEmpty(datOrec.LENDTEXT1TITLE_NM) = True Then            '貸出自由項目テキスト１
                        Call .Remove(CST_CLM_LTEXT1)
                        flgDisp_LText1 = False
                    End If
                    If String.IsNullOrEmpty(datOrec.LENDTEXT2TITLE_NM) = True Then            '貸出自由項目テキスト２
                        Call .Remove(CST_CLM_LTEXT2)
                        flgDisp_LText2 = False
                    End If
                    If String.IsNullOrEmpty(datOrec.LENDCHK1TITLE_NM) = True Then            '貸出自由項目チェックボックス１
                        Call .Remove(CST_CLM_LCHK1)
                        flgDisp_LChk1 = False
                    End If
                    If String.IsNullOrEmpty(datOrec.LENDCHK2TITLE_NM) = True Then            '貸出自由項目チェックボックス２
                        Call .Remove(CST_CLM_LCHK2)
                        flgDisp_LChk2 = False
                    End If
                Else
                    Call .Remove(CST_CLM_LCMB1_CD)
                    Call .Remove(CST_CLM_LCMB1_NM)
                    Call .Remove(CST_CLM_LCMB1_RNM)
                    Call .Remove(CST_CLM_LCMB1_DSP)
                    Call .Remove(CST_CLM_LCMB2_CD)
                    Call .Remove(CST_CLM_LCMB2_NM)
                    Call .Remove(CST_CLM_LCMB2_RNM)
                    Call .Remove(CST_CLM_LCMB2_DSP)
                    Call .Remove(CST_CLM_LTEXT1)
                    Call .Remove(CST_CLM_LTEXT2)
                    Call .Remove(CST_CLM_LCHK1)
                    Call .Remove(CST_CLM_LCHK2)
                    flgDisp_LCmb1 = False
                    flgDisp_LCmb2 = False
                    flgDisp_LChk1 = False
                    flgDisp_LChk2 = False
                    flgDisp_LText1 = False
                    flgDisp_LText2 = False
                End If
            End With
            Exit Sub
        Catch ex As Exception
            Throw
        Finally
            ' The item list is disposed on every exit path, including a rethrown exception from a
            ' failed Remove.
            If Not dtMngItemList Is Nothing Then
                Call dtMngItemList.Dispose()
            End If

            datOrec = Nothing
            dtMngItemList = Nothing
            drMngItemList = Nothing
            clsLTM_MNGITEM = Nothing
            clsLTM_LENDFREEITEM = Nothing
        End Try
    End Sub
#End Region


#Region "setLHedColor:貸出管理項目のヘッダーカラー設定"
    ''' <summary>
    ''' setLHedColor:貸出管理項目のヘッダーカラー設定
    ''' </summary>
    ''' <param name="ClmNm">開始列名称</param>
    Private Sub setLHedColor(ByVal ClmNm As String)
        Try
            ' Columns(ClmNm) returns Nothing for a name not in the grid, and the HeaderCell access
            ' then throws. A DataGridView shows header cell colours only when
            ' EnableHeadersVisualStyles is False.
            With dgv001LSR010F060.Columns(ClmNm).HeaderCell.Style
                .BackColor = backColor_LendHedderClm
                .ForeColor = ForeColor_LendHedderClm
            End With
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region
#Region "setBirthDayFormat:生年月日の再設定"
    ''' <summary>
    ''' setBirthDayFormat:生年月日の再設定
    ''' </summary>
    Private Sub setBirthDayFormat(ByVal datData As DataTable)
        ' Rewrites each row's BIRTH_DT in the passed table as era text when the display setting
        ' asks for the Japanese era, then commits the table. Rows whose BIRTH_DT is empty or not a
        ' valid date are left as they are.
        log(clsSysMst.logLevel.logDBG, "setBirthDayFormat", "生年月日の再設定 START")

        Dim clsCalender As clsCalender = Nothing
        Dim JpCal As System.Globalization.JapaneseCalendar = Nothing
        Dim dtmNowData As DateTime = Now()
        Dim dr As DataRow
        Dim strSeirekiWareki As String

        Dim Year As Integer

        Try
            clsCalender = New clsCalender
            JpCal = New System.Globalization.JapaneseCalendar

            For Each dr In datData.Rows
                If String.IsNullOrEmpty(dr("BIRTH_DT").ToString) = False _
                    AndAlso IsDate(dr("BIRTH_DT").ToString) = True Then

                    strSeirekiWareki = clsSysMst.ctlEnvData.getEnv(datEnv.Enum_ENV.DISPLAY_FORMAT_FLG)
                    ' The table itself is rewritten only when the DISPLAY_FORMAT_FLG setting is "1";
                    ' otherwise BIRTH_DT keeps its original value. BIRTH_DT must be a string
                    ' column so it can hold the era text.
                    If strSeirekiWareki = CStr(clsConst.Enum_LocalDate_Flg.JapaneseEra) Then
                        ' Example: 1990-04-05 gives era year 2 from JapaneseCalendar, formatted as
                        ' 02. MM/dd gives 04/05 with a slash separator, so the cell becomes
                        ' getGengoHalf's prefix followed by 02/04/05. Dates before the calendar's
                        ' first supported era make GetYear throw ArgumentOutOfRangeException.
                        Year = JpCal.GetYear(CDate(dr("BIRTH_DT").ToString))
                        dr("BIRTH_DT") = clsCalender.getGengoHalf(CDate(dr("BIRTH_DT").ToString)) _
                        & Year.ToString("00") & "/" & Format(CType(dr("BIRTH_DT").ToString, Date), "MM/dd")
                    End If
                End If
            Next

            ' AcceptChanges runs even when no row changed and marks every row Unchanged, so the
            ' era rewrite is not held as a pending edit.
            Call datData.AcceptChanges()
        Catch ex As Exception
            Throw
        Finally
            If Not clsCalender Is Nothing Then
                Call clsCalender.Dispose()
            End If

            clsCalender = Nothing
            JpCal = Nothing

        End Try
    End Sub
#End Region

#Region "setMngStatusGridColor:管理状況のカラー設定"
    ''' <summary>
    ''' setMngStatusGridColor:管理状況のカラー設定
    ''' </summary>
    Private Sub setMngStatusGridColor(ByVal pRow As DataGridViewRow, ByVal pColor As Color)
        ' Sets only the fore colour of the four status cells' own Style, so their back colour
        ' still follows the row's default. Each of these column names must exist in the grid, or
        ' Cells(name) throws ArgumentException.
        log(clsSysMst.logLevel.logDBG, "setMngStatusGridColor", "管理状況の色設定 START")

        Try
            With pRow
                '管理状況コード
                .Cells(CST_CLM_MNGSTATUS_CD).Style.ForeColor = pColor
                '管理状況名称
                .Cells(CST_CLM_MNGSTATUS_NM).Style.ForeColor = pColor
                '管理状況略称
                .Cells(CST_CLM_MNGSTATUS_RNM).Style.ForeColor = pColor
                '管理状況表示名
                .Cells(CST_CLM_MNGSTATUS_DSPORDER).Style.ForeColor = pColor
            End With
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region
#End Region


End Class

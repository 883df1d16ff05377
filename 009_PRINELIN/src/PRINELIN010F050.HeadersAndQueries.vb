' Supporting routines for the lending screen's partial form class: they relabel the columns of two
' grids, convert database nulls to text, move the grid to a remembered record, and run lending
' queries. getLendinfoPatient fills a DataTable with a patient's unreturned lending rows,
' optionally limited to one managed item code held in pValueSelMngItemCd. setSearchCurrent then
' uses the form fields pValuePatientNo, pValueMngItemCd and pValueSerialNo to make the matching
' row current in dgv013. setHedderTitle reads that current row and copies its per-item title
' columns into the column headers and tooltips of both dgv013 and dgv017, using chkNull for null
' values. chkLend_BackDtNull and getLatest_MngitemInfo each open their own clsDB connection, and
' each gets its SQL parameter values from setSqlParam through an Enum_SqlIdx value.
Imports XCM

Partial Public Class PRINELIN010F050
    Inherits PRINELIN000F010

#Region "定数"
#End Region

#Region "Private変数"
#End Region


#Region "セルカラー設定"
    ''' <summary>
    ''' 貸出フラグが付いているセルの色を変更する
    ''' </summary>
    ''' <param name="pRow"></param>
    ''' <param name="BkColor"></param>
    ''' <param name="FoColor"></param>
    ''' <remarks></remarks>
    Private Sub setCellColor(ByVal pRow As DataGridViewRow, ByVal BkColor As Color _
                                , ByVal FoColor As Color)
        ' Each selection colour is set to the same value as its normal colour, so a row keeps its
        ' marking colour while it is selected instead of switching to the grid's default
        ' highlight.
        log(clsSysMst.logLevel.logDBG, "setCellColor", "セルカラー設定 START")
        Try
            pRow.DefaultCellStyle.ForeColor = FoColor
            pRow.DefaultCellStyle.SelectionForeColor = FoColor
            pRow.DefaultCellStyle.BackColor = BkColor
            pRow.DefaultCellStyle.SelectionBackColor = BkColor

        Catch ex As Exception
            ' A bare Throw rethrows the original exception with its stack trace unchanged, so the
            ' caller decides how to handle a styling failure.
            Throw
        End Try

    End Sub
#End Region

#Region "ヘッダタイトルのセット"
    ''' <summary>
    ''' ヘッダータイトル名をセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setHedderTitle()

        ' Runs in one of two modes. With no current cell, both grids get fixed default labels.
        ' With a current cell, every label comes from the bound row under that cell, falling back
        ' to the same defaults when a title column is empty.
        log(clsSysMst.logLevel.logDBG, "setHedderTitle", "ヘッダータイトルセット START")
        Try
            ' CurrentCell is Nothing when the grid is empty or nothing has been selected yet. The
            ' Else branch reads CurrentCell.RowIndex, so this test has to come first.
            If dgv013PRINELIN010F050.CurrentCell Is Nothing Then
                ' These default headers and tooltips repeat the fallback strings in the Else
                ' branch below, so a change to one set should be made to the other as well.
                With dgv013PRINELIN010F050
                    '区分
                    .Columns(CST_CLM_DGV013_KBN1).HeaderText = "区分１"
                    .Columns(CST_CLM_DGV013_KBN2).HeaderText = "区分２"

                    '日付
                    .Columns(CST_CLM_DGV013_DATE1).HeaderText = "日付１"
                    .Columns(CST_CLM_DGV013_DATE2).HeaderText = "日付２"

                    'チェックボックス
                    .Columns(CST_CLM_DGV013_CHK1).HeaderText = "①"
                    .Columns(CST_CLM_DGV013_CHK2).HeaderText = "②"
                    .Columns(CST_CLM_DGV013_CHK3).HeaderText = "③"
                    .Columns(CST_CLM_DGV013_CHK4).HeaderText = "④"

                    'コンボボックス
                    .Columns(CST_CLM_DGV013_COMBO1).HeaderText = "コンボ１"
                    .Columns(CST_CLM_DGV013_COMBO2).HeaderText = "コンボ２"

                    'テキストボックス
                    .Columns(CST_CLM_DGV013_TEXT1).HeaderText = "テキスト１"
                    .Columns(CST_CLM_DGV013_TEXT2).HeaderText = "テキスト２"
                    .Columns(CST_CLM_DGV013_REMARKS).HeaderText = "テキスト３"

                    'マウス座標バルーン
                    '区分
                    .Columns(CST_CLM_DGV013_KBN1).ToolTipText = "区分１"
                    .Columns(CST_CLM_DGV013_KBN2).ToolTipText = "区分２"

                    '日付
                    .Columns(CST_CLM_DGV013_DATE1).ToolTipText = "日付１"
                    .Columns(CST_CLM_DGV013_DATE2).ToolTipText = "日付２"

                    'コンボボックス
                    .Columns(CST_CLM_DGV013_COMBO1).ToolTipText = "管理物コンボ１"
                    .Columns(CST_CLM_DGV013_COMBO2).ToolTipText = "管理物コンボ２"

                    'テキストボックス
                    .Columns(CST_CLM_DGV013_TEXT1).ToolTipText = "管理物テキスト１"
                    .Columns(CST_CLM_DGV013_TEXT2).ToolTipText = "管理物テキスト２"

                    'チェックボックス
                    .Columns(CST_CLM_DGV013_CHK1).ToolTipText = "管理物チェック１"
                    .Columns(CST_CLM_DGV013_CHK2).ToolTipText = "管理物チェック２"
                    .Columns(CST_CLM_DGV013_CHK3).ToolTipText = "管理物チェック３"
                    .Columns(CST_CLM_DGV013_CHK4).ToolTipText = "管理物チェック４"

                    '管理物テキスト3
                    .Columns(CST_CLM_DGV013_REMARKS).ToolTipText = "管理物テキスト３"
                End With


                ' In dgv017 only the two division columns are relabelled, and they use the same
                ' titles as the matching division columns of dgv013.
                With dgv017PRINELIN010F050
                    .Columns(CST_CLM_DGV017_KBN1).HeaderText = "区分１"
                    .Columns(CST_CLM_DGV017_KBN2).HeaderText = "区分２"

                    'マウス座標バルーン
                    .Columns(CST_CLM_DGV017_KBN1).ToolTipText = "区分１"
                    .Columns(CST_CLM_DGV017_KBN2).ToolTipText = "区分２"

                End With

            Else
                Dim dataCurrent As DataRow
                ' The current row must be bound through a DataRowView, as it is when the grid's
                ' source is a DataTable or DataView. Any other bound item makes this double cast
                ' fail.
                dataCurrent = CType(CType(dgv013PRINELIN010F050.Rows(dgv013PRINELIN010F050.CurrentCell.RowIndex).DataBoundItem, DataRowView).Row, DataRow)

                ' Each column follows the same rule. If the full title column (here DIV1TITLE) is
                ' non-empty, the header shows the short-name column (DIV1TITLE_RNM) and the
                ' tooltip shows the full title. For example, DIV1TITLE "Ward" with DIV1TITLE_RNM
                ' "W" gives header "W" and tooltip "Ward". DBNull.ToString is empty, so a null
                ' title falls through to the default.
                If String.IsNullOrEmpty(dataCurrent.Item("DIV1TITLE").ToString) = False Then
                    'タイトル名称
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_KBN1).HeaderText = chkNull(dataCurrent.Item("DIV1TITLE_RNM"))
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_KBN1).ToolTipText = chkNull(dataCurrent.Item("DIV1TITLE"))
                Else
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_KBN1).HeaderText = "区分１"
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_KBN1).ToolTipText = "区分１"
                End If
                If String.IsNullOrEmpty(dataCurrent.Item("DIV2TITLE").ToString) = False Then
                    'タイトル名称
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_KBN2).HeaderText = chkNull(dataCurrent.Item("DIV2TITLE_RNM"))
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_KBN2).ToolTipText = chkNull(dataCurrent.Item("DIV2TITLE"))
                Else
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_KBN2).HeaderText = "区分２"
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_KBN2).ToolTipText = "区分２"
                End If
                '日付
                If String.IsNullOrEmpty(dataCurrent.Item("DATE1TITLE").ToString) = False Then
                    'タイトル名称
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_DATE1).HeaderText = chkNull(dataCurrent.Item("DATE1TITLE_RNM"))
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_DATE1).ToolTipText = chkNull(dataCurrent.Item("DATE1TITLE"))
                Else
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_DATE1).HeaderText = "日付１"
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_DATE1).ToolTipText = "日付１"
                End If
                If String.IsNullOrEmpty(dataCurrent.Item("DATE2TITLE").ToString) = False Then
                    'タイトル名称
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_DATE2).HeaderText = chkNull(dataCurrent.Item("DATE2TITLE_RNM"))
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_DATE2).ToolTipText = chkNull(dataCurrent.Item("DATE2TITLE"))
                Else
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_DATE2).HeaderText = "日付２"
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_DATE2).ToolTipText = "日付２"
                End If

                '各管理チェック項目　管理物マスタよりタイトル取得
                'チェック項目1～4
                If String.IsNullOrEmpty(dataCurrent.Item("MNGITEMCHK1TITLE").ToString) = False Then
                    ' The check columns take their header from the MNGITEMCHKnTITLE1 column rather
                    ' than an _RNM column. Their defaults are a circled numeral for the header and
                    ' a longer label for the tooltip.
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_CHK1).HeaderText = chkNull(dataCurrent.Item("MNGITEMCHK1TITLE1"))
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_CHK1).ToolTipText = chkNull(dataCurrent.Item("MNGITEMCHK1TITLE"))
                Else
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_CHK1).HeaderText = "①"
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_CHK1).ToolTipText = "管理物チェック１"
                End If
                If String.IsNullOrEmpty(dataCurrent.Item("MNGITEMCHK2TITLE").ToString) = False Then
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_CHK2).HeaderText = chkNull(dataCurrent.Item("MNGITEMCHK2TITLE1"))
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_CHK2).ToolTipText = chkNull(dataCurrent.Item("MNGITEMCHK2TITLE"))
                Else
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_CHK2).HeaderText = "②"
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_CHK2).ToolTipText = "管理物チェック２"
                End If
                If String.IsNullOrEmpty(dataCurrent.Item("MNGITEMCHK3TITLE").ToString) = False Then
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_CHK3).HeaderText = chkNull(dataCurrent.Item("MNGITEMCHK3TITLE1"))
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_CHK3).ToolTipText = chkNull(dataCurrent.Item("MNGITEMCHK3TITLE"))
                Else
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_CHK3).HeaderText = "③"
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_CHK3).ToolTipText = "管理物チェック３"
                End If
                If String.IsNullOrEmpty(dataCurrent.Item("MNGITEMCHK4TITLE").ToString) = False Then
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_CHK4).HeaderText = chkNull(dataCurrent.Item("MNGITEMCHK4TITLE1"))
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_CHK4).ToolTipText = chkNull(dataCurrent.Item("MNGITEMCHK4TITLE"))
                Else
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_CHK4).HeaderText = "④"
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_CHK4).ToolTipText = "管理物チェック４"
                End If
                ' The REMARKS column is labelled as the third managed-item text field, so it uses
                ' the MNGITEMTEXT3TITLE columns, not anything named after remarks.
                If String.IsNullOrEmpty(dataCurrent.Item("MNGITEMTEXT3TITLE").ToString) = False Then
                    'タイトル名称
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_REMARKS).HeaderText = chkNull(dataCurrent.Item("MNGITEMTEXT3TITLE_RNM"))
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_REMARKS).ToolTipText = chkNull(dataCurrent.Item("MNGITEMTEXT3TITLE"))
                Else
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_REMARKS).HeaderText = "テキスト３"
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_REMARKS).ToolTipText = "管理物テキスト３"
                End If

                'コンボボックス　管理物マスタよりタイトル取得
                'コンボボックス1,コンボボックス2
                If String.IsNullOrEmpty(dataCurrent.Item("MNGITEMCMB1TITLE").ToString) = False Then
                    'タイトル名称
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_COMBO1).HeaderText = chkNull(dataCurrent.Item("MNGITEMCMB1TITLE_RNM"))
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_COMBO1).ToolTipText = chkNull(dataCurrent.Item("MNGITEMCMB1TITLE"))
                Else
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_COMBO1).HeaderText = "コンボ１"
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_COMBO1).ToolTipText = "管理物コンボ１"
                End If
                If String.IsNullOrEmpty(dataCurrent.Item("MNGITEMCMB2TITLE").ToString) = False Then
                    'タイトル名称
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_COMBO2).HeaderText = chkNull(dataCurrent.Item("MNGITEMCMB2TITLE_RNM"))
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_COMBO2).ToolTipText = chkNull(dataCurrent.Item("MNGITEMCMB2TITLE"))
                Else
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_COMBO2).HeaderText = "コンボ２"
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_COMBO2).ToolTipText = "管理物コンボ２"
                End If

                '各管理項目のタイトル
                'テキスト1,テキスト2
                If String.IsNullOrEmpty(dataCurrent.Item("MNGITEMTEXT1TITLE").ToString) = False Then
                    'タイトル名称
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_TEXT1).HeaderText = chkNull(dataCurrent.Item("MNGITEMTEXT1TITLE_RNM"))
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_TEXT1).ToolTipText = chkNull(dataCurrent.Item("MNGITEMTEXT1TITLE"))
                Else
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_TEXT1).HeaderText = "テキスト１"
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_TEXT1).ToolTipText = "管理物テキスト１"
                End If
                If String.IsNullOrEmpty(dataCurrent.Item("MNGITEMTEXT2TITLE").ToString) = False Then
                    'タイトル名称
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_TEXT2).HeaderText = chkNull(dataCurrent.Item("MNGITEMTEXT2TITLE_RNM"))
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_TEXT2).ToolTipText = chkNull(dataCurrent.Item("MNGITEMTEXT2TITLE"))
                Else
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_TEXT2).HeaderText = "テキスト２"
                    dgv013PRINELIN010F050.Columns(CST_CLM_DGV013_TEXT2).ToolTipText = "管理物テキスト２"
                End If

                'クリア
                dataCurrent = Nothing

                Dim dataRowCurrent As DataRow
                ' This reads the same dgv013 current row again. The dgv017 titles therefore follow
                ' whatever row is current in dgv013, not any selection made in dgv017.
                dataRowCurrent = CType(CType(dgv013PRINELIN010F050.Rows(dgv013PRINELIN010F050.CurrentCell.RowIndex).DataBoundItem, DataRowView).Row, DataRow)


                If String.IsNullOrEmpty(dataRowCurrent.Item("DIV1TITLE").ToString) = False Then
                    'タイトル名称
                    dgv017PRINELIN010F050.Columns(CST_CLM_DGV017_KBN1).HeaderText = chkNull(dataRowCurrent.Item("DIV1TITLE_RNM"))

                    'マウス座標バルーン
                    dgv017PRINELIN010F050.Columns(CST_CLM_DGV017_KBN1).ToolTipText = chkNull(dataRowCurrent.Item("DIV1TITLE"))
                Else

                    dgv017PRINELIN010F050.Columns(CST_CLM_DGV017_KBN1).HeaderText = "区分１"

                    'マウス座標バルーン
                    dgv017PRINELIN010F050.Columns(CST_CLM_DGV017_KBN1).ToolTipText = "区分１"

                End If
                If String.IsNullOrEmpty(dataRowCurrent.Item("DIV2TITLE").ToString) = False Then
                    'タイトル名称
                    dgv017PRINELIN010F050.Columns(CST_CLM_DGV017_KBN2).HeaderText = chkNull(dataRowCurrent.Item("DIV2TITLE_RNM"))

                    'マウス座標バルーン
                    dgv017PRINELIN010F050.Columns(CST_CLM_DGV017_KBN2).ToolTipText = chkNull(dataRowCurrent.Item("DIV2TITLE"))
                Else

                    dgv017PRINELIN010F050.Columns(CST_CLM_DGV017_KBN2).HeaderText = "区分２"

                    'マウス座標バルーン
                    dgv017PRINELIN010F050.Columns(CST_CLM_DGV017_KBN2).ToolTipText = "区分２"
                End If

                dataRowCurrent = Nothing
            End If


        Catch ex As Exception
            Throw
        End Try

    End Sub
#End Region

#Region "●NULLチェックメソッド"
    ''' <summary>
    ''' NULL→ｽﾍﾟｰｽに変換する
    ''' </summary>
    ''' <param name="pObj"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function chkNull(ByVal pObj As Object) As String

        log(clsSysMst.logLevel.logDBG, "chkNull", "NULLチェック START")

        Try

            ' Only DBNull.Value maps to an empty string. Any other object, including zero or an
            ' empty string, returns its ToString form. Callers pass DataRow items, which represent
            ' missing values as DBNull rather than Nothing.
            If Convert.DBNull.Equals(pObj) Then
                Return ""
            Else
                Return pObj.ToString

            End If

        Catch ex As Exception
            Throw

        End Try

    End Function
#End Region

#Region "CurrentCellの設定（Searchモード時のみ）"
    ''' <summary>
    ''' CurrentCellの設定（Searchモード時のみ）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setSearchCurrent()

        ' Scans dgv013 in display order and makes current the first row whose patient number,
        ' managed item code and serial number all equal the remembered form fields. If no row
        ' matches, the current cell stays as it was.
        log(clsSysMst.logLevel.logDBG, "setSearchCurrent", "検索一覧モード時の初期表示時の行セェクト START")
        Dim row As DataGridViewRow
        Try
            Dim data As DataRow
            ' Each row is cast to a DataRowView, so every row in the grid must be data bound for
            ' the loop to get through it.
            For Each row In dgv013PRINELIN010F050.Rows

                data = CType(CType(row.DataBoundItem, DataRowView).Row, DataRow)

                ' The comparison is between strings, so a numeric SERIAL_NO of 3 matches only when
                ' pValueSerialNo is the text "3". A value with padding or leading zeros would not
                ' match.
                If pValuePatientNo = data.Item("PATIENT_NO").ToString _
                    AndAlso pValueMngItemCd = data.Item("MNGITEM_CD").ToString _
                    AndAlso pValueSerialNo = data.Item("SERIAL_NO").ToString Then
                    ' Setting CurrentCell moves the current row and raises the grid's current-cell
                    ' events. Column 0 must be visible, because a hidden cell cannot be made
                    ' current.
                    dgv013PRINELIN010F050.CurrentCell = row.Cells(0)
                    ' Exit For stops at the first match, so if duplicate keys exist, the earliest
                    ' row in the grid wins.
                    Exit For
                End If
                data = Nothing
            Next
        Catch ex As Exception
            Throw
        End Try

    End Sub

#End Region


#Region "DVG:CURRENT_ROW-INDEX"
    ''' <summary>
    ''' DVG:CURRENT_ROW-INDEX
    ''' </summary>
    ''' <param name="dgv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getCurrentRow(ByVal dgv As DataGridView) As Integer
        Try
            ' Rows.Count is checked first, and CurrentRow is checked too because a grid can have
            ' rows while no row is current.
            If dgv.Rows.Count = 0 OrElse dgv.CurrentRow Is Nothing Then
                Return -1
            Else
                ' -1 means the grid has no rows or no current row. Callers must check for it before using the result
                ' as an index.
                Return dgv.CurrentRow.Index
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

#Region "表示している管理項目フラグが貸出中かどうかをチェック"
    ''' <summary>
    ''' 表示している管理項目フラグが貸出中かどうかをチェック
    ''' </summary>
    ''' <param name="pMngInfo">対象の管理項目コード</param>
    ''' <param name="pSerialNo">対象のシリアルNo</param>
    ''' <returns>True:貸出中の情報がある False:貸出中情報なし</returns>
    ''' <remarks></remarks>
    Private Function chkLend_BackDtNull(ByVal pMngInfo As String, ByVal pSerialNo As Integer) As Boolean

        ' Reports whether the patient still has an unreturned lend for the given item code and
        ' serial number, meaning a row in LTI_LENDINFO whose BACK_DT is null.
        log(clsSysMst.logLevel.logDBG, "chkLend_BackDtNull", "貸出中の情報があるかどうか START")

        Dim dt As ArrayList = Nothing
        Try
            dt = New ArrayList
            ' The connection belongs to this method. Leaving the Using block, including through
            ' either Return, disposes it.
            Using db As New clsDB(clsSysMst.ctlConfigData, False)

                With db
                    ' @PATIENTNO is not built from either argument, so its value must be set by
                    ' setSqlParam for this Enum_SqlIdx value along with the item code and serial.
                    .setSQL(" SELECT PATIENT_NO , MNGITEM_CD , SERIAL_NO, LENDSERIAL_NO" _
                          & " FROM LTI_LENDINFO WHERE PATIENT_NO=@PATIENTNO AND MNGITEM_CD=@MNGITEM_CD AND SERIAL_NO=@SERIAL_NO" _
                    & " AND BACK_DT IS NULL", False)

                    setSqlParam(db, Enum_SqlIdx.sqlSel_LendInfo_BackDt_Find, pMngInfo, pSerialNo)
                    .execQuery(GetType(datPRINELIN010F050_LendInfo_BackDt_Find), dt, True)


                    ' Any number of matching rows gives True, so two or more open lends on the
                    ' same item count the same as one.
                    If dt.Count > 0 Then
                        Return True
                    Else
                        Return False
                    End If
                End With
            End Using
        Catch ex As Exception
            Throw
        Finally
            ' Finally runs after the Return value has been decided, so clearing the list here does
            ' not change the result.
            dt = Nothing
        End Try

    End Function

#End Region

#Region " 表示している管理項目フラグの分割先の最新シリアル取得処理"
    ''' <summary>
    ''' 表示している管理項目フラグの分割先の最新シリアル取得処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getLatest_MngitemInfo(ByVal pMngItem_CD As String, ByVal pSerial_No As Integer) As datPRINELIN010F050_MngInfo_Latest


        ' Finds the highest serial number among a record and the split volumes that point to it.
        ' Returns the first row of the descending result, or Nothing when the record is not found.
        log(clsSysMst.logLevel.logDBG, "getLatest_MngitemInfo", "貸出中の情報があるかどうか")


        Dim dt As ArrayList = Nothing
        Try
            dt = New ArrayList
            Using db As New clsDB(clsSysMst.ctlConfigData, False)

                With db
                    ' VOLUMEKEY is replaced by SERIAL_NO when it is null, so a record with no
                    ' parent counts as its own parent. Parent 5 with split records 7 and 9
                    ' (VOLUMEKEY = 5) returns rows 9, 7, 5, and item 0 is serial 9. If the serial
                    ' passed in has a VOLUMEKEY of its own, it does not match itself; only rows
                    ' pointing to it match.
                    .setSQL(" SELECT PATIENT_NO , MNGITEM_CD , SERIAL_NO, CASE WHEN VOLUMEKEY IS NULL THEN SERIAL_NO ELSE VOLUMEKEY END VOLUMEKEY_PEARENT FROM LTI_MNGITEMINFO" _
                          & " WHERE PATIENT_NO=@PATIENTNO AND MNGITEM_CD=@MNGITEM_CD AND (CASE WHEN VOLUMEKEY IS NULL THEN SERIAL_NO ELSE VOLUMEKEY END)=@SERIAL_NO" _
                    & " ORDER BY SERIAL_NO DESC", False)
                    ' As with the lend query, the patient number comes from setSqlParam and not
                    ' from the arguments.
                    setSqlParam(db, Enum_SqlIdx.sqlSEl_MngInfo_Latest, pMngItem_CD, pSerial_No)
                    .execQuery(GetType(datPRINELIN010F050_MngInfo_Latest), dt, True)


                    If dt.Count > 0 Then
                        Return CType(dt.Item(0), datPRINELIN010F050_MngInfo_Latest)
                    Else
                        ' Nothing is returned when no record matches, so callers must test for
                        ' Nothing before reading any field of the result.
                        Return Nothing
                    End If
                End With
            End Using
        Catch ex As Exception
            Throw
        Finally
            dt = Nothing
        End Try


    End Function
#End Region

#Region "貸出情報を患者一件分を取得"
    ''' <summary>
    ''' 貸出情報を患者一件分を取得
    ''' </summary>
    ''' <param name="pNo">患者ID</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getLendinfoPatient(ByVal pNo As String) As DataTable

        log(clsSysMst.logLevel.logDBG, "getLendinfoPatient", "貸出情報を患者一件分を取得 START")

        Dim lngCount As Long
        Dim dt As New DataTable
        Try
            Using db As New clsDB(clsSysMst.ctlConfigData, False)

                With db
                    '検索モード時には管理項目ごとに表示する
                    If String.IsNullOrEmpty(pValueSelMngItemCd) = True Then

                        ' Only unreturned lends (BACK_DT IS NULL) are read. Every join is a LEFT
                        ' JOIN, so a lend row with no master match is kept and its name columns
                        ' are DBNull. A division name is the raw code when the item's text flag
                        ' equals @TEXT_FLG or @TEXT_FLG_DATE, and the master short name otherwise.
                        ' Combo names are looked up under the fixed item code 'XX'. Rows are
                        ' sorted by item code, then parent volume, serial and lend serial, each in
                        ' descending order.
                        .setSQLDa((" SELECT A.PATIENT_NO" _
              & " ,B.BYOREKI_NO,  CASE WHEN B.VOLUMEKEY IS NULL THEN A.SERIAL_NO ELSE B.VOLUMEKEY END VOLUMEKEY_PEARENT" _
              & ",  B.DIV1_CD, CASE WHEN C.DIV1TEXT_FLG = @TEXT_FLG OR C.DIV1TEXT_FLG = @TEXT_FLG_DATE THEN B.DIV1_CD ELSE D.DIV1_RNM END AS DIV1_RNM, " _
              & " B.DIV2_CD, CASE WHEN C.DIV2TEXT_FLG = @TEXT_FLG OR C.DIV2TEXT_FLG = @TEXT_FLG_DATE THEN B.DIV2_CD ELSE E.DIV2_RNM END AS DIV2_RNM, " _
              & " C.COLOR_CD_R, C.COLOR_CD_G, C.COLOR_CD_B" _
              & ", A.MNGITEM_CD ,C.MNGITEM_RNM ,A.SERIAL_NO ,A.LENDSERIAL_NO ,A.SLIP_CD ,A.LENDAIM_CD ,F.LENDAIM_RNM" _
              & " , A.LCT_CD ,A.LCT_NM, A.ISSUE_DT ,A.EXPECTBACK_DT ,A.URGEDBACK_DT ,A.BACK_DT ,A.BORROWER_CD" _
              & " , A.BORROWER_NM ,A.TAKER_CD , A.TAKER_NM ,A.LENDCLERK_CD , A.PERSONOFBACK_CD ,A.BACKCLERK_CD" _
              & " ,A.REMARKS ,A.LENDCMB1 ,H.CMBCNT_RNM AS CMBCNT_RNM1" _
              & ",  A.LENDCMB2 , I.CMBCNT_RNM AS CMBCNT_RNM2" _
              & " ,A.LENDTEXT1 ,A.LENDTEXT2 ,A.LENDCHK1 , A.LENDCHK2" _
              & " ,A.LASTUPDUSER_CD ,A.LASTUPD_DT" _
              & "  FROM LTI_LENDINFO A " _
              & " LEFT JOIN LTI_MNGITEMINFO B ON " _
              & " A.PATIENT_NO = B.PATIENT_NO AND A.MNGITEM_CD = B.MNGITEM_CD AND A.SERIAL_NO = B.SERIAL_NO " _
              & " LEFT JOIN LTM_MNGITEM C ON A.MNGITEM_CD = C.MNGITEM_CD " _
              & " LEFT JOIN LTM_DIV1 D ON B.MNGITEM_CD = D.MNGITEM_CD AND B.DIV1_CD = D.DIV1_CD " _
              & " LEFT JOIN LTM_DIV2 E ON B.MNGITEM_CD = E.MNGITEM_CD AND B.DIV2_CD = E.DIV2_CD " _
              & " LEFT JOIN LTM_LENDAIM F ON A.LENDAIM_CD = F.LENDAIM_CD " _
              & " LEFT JOIN LTM_LENDCMB H ON 'XX' = H.MNGITEM_CD AND H.DIV_CD = @DIV1_FLG AND A.LENDCMB1 = H.CMB_CD" _
              & " LEFT JOIN LTM_LENDCMB I ON 'XX' = I.MNGITEM_CD AND I.DIV_CD = @DIV2_FLG AND A.LENDCMB2 = I.CMB_CD" _
              & " WHERE A.PATIENT_NO =@PATIENTNO AND A.BACK_DT IS NULL #JOUKEN#" _
              & " ORDER BY A.PATIENT_NO, A.MNGITEM_CD, " _
              & " CASE WHEN B.VOLUMEKEY IS NULL THEN B.SERIAL_NO ELSE B.VOLUMEKEY END DESC," _
              & " A.SERIAL_NO DESC, A.LENDSERIAL_NO DESC").Replace("#JOUKEN#", ""), False)
                    Else

                        ' The placeholder becomes " AND A.MNGITEM_CD=@MNGITEM_CD ", so the
                        ' selected item code must be bound as @MNGITEM_CD before the query runs.
                        .setSQLDa((" SELECT A.PATIENT_NO" _
              & " ,B.BYOREKI_NO,  CASE WHEN B.VOLUMEKEY IS NULL THEN A.SERIAL_NO ELSE B.VOLUMEKEY END VOLUMEKEY_PEARENT" _
              & ",  B.DIV1_CD, CASE WHEN C.DIV1TEXT_FLG = @TEXT_FLG OR C.DIV1TEXT_FLG = @TEXT_FLG_DATE THEN B.DIV1_CD ELSE D.DIV1_RNM END AS DIV1_RNM, " _
              & " B.DIV2_CD, CASE WHEN C.DIV2TEXT_FLG = @TEXT_FLG OR C.DIV2TEXT_FLG = @TEXT_FLG_DATE THEN B.DIV2_CD ELSE E.DIV2_RNM END AS DIV2_RNM, " _
              & " C.COLOR_CD_R, C.COLOR_CD_G, C.COLOR_CD_B" _
              & ", A.MNGITEM_CD ,C.MNGITEM_RNM ,A.SERIAL_NO ,A.LENDSERIAL_NO ,A.SLIP_CD ,A.LENDAIM_CD ,F.LENDAIM_RNM" _
              & " , A.LCT_CD ,A.LCT_NM, A.ISSUE_DT ,A.EXPECTBACK_DT ,A.URGEDBACK_DT ,A.BACK_DT ,A.BORROWER_CD" _
              & " , A.BORROWER_NM ,A.TAKER_CD , A.TAKER_NM ,A.LENDCLERK_CD , A.PERSONOFBACK_CD ,A.BACKCLERK_CD" _
              & " ,A.REMARKS ,A.LENDCMB1 ,H.CMBCNT_RNM AS CMBCNT_RNM1" _
              & ",  A.LENDCMB2 , I.CMBCNT_RNM AS CMBCNT_RNM2" _
              & " ,A.LENDTEXT1 ,A.LENDTEXT2 ,A.LENDCHK1 , A.LENDCHK2" _
              & " ,A.LASTUPDUSER_CD ,A.LASTUPD_DT" _
              & "  FROM LTI_LENDINFO A " _
              & " LEFT JOIN LTI_MNGITEMINFO B ON " _
              & " A.PATIENT_NO = B.PATIENT_NO AND A.MNGITEM_CD = B.MNGITEM_CD AND A.SERIAL_NO = B.SERIAL_NO " _
              & " LEFT JOIN LTM_MNGITEM C ON A.MNGITEM_CD = C.MNGITEM_CD " _
              & " LEFT JOIN LTM_DIV1 D ON B.MNGITEM_CD = D.MNGITEM_CD AND B.DIV1_CD = D.DIV1_CD " _
              & " LEFT JOIN LTM_DIV2 E ON B.MNGITEM_CD = E.MNGITEM_CD AND B.DIV2_CD = E.DIV2_CD " _
              & " LEFT JOIN LTM_LENDAIM F ON A.LENDAIM_CD = F.LENDAIM_CD " _
              & " LEFT JOIN LTM_LENDCMB H ON 'XX' = H.MNGITEM_CD AND H.DIV_CD = @DIV1_FLG AND A.LENDCMB1 = H.CMB_CD" _
              & " LEFT JOIN LTM_LENDCMB I ON 'XX' = I.MNGITEM_CD AND I.DIV_CD = @DIV2_FLG AND A.LENDCMB2 = I.CMB_CD" _
              & " WHERE A.PATIENT_NO =@PATIENTNO AND A.BACK_DT IS NULL #JOUKEN#" _
              & " ORDER BY A.PATIENT_NO, A.MNGITEM_CD, " _
              & " CASE WHEN B.VOLUMEKEY IS NULL THEN B.SERIAL_NO ELSE B.VOLUMEKEY END DESC," _
              & " A.SERIAL_NO DESC, A.LENDSERIAL_NO DESC").Replace("#JOUKEN#", " AND A.MNGITEM_CD=@MNGITEM_CD "), False)
                    End If

                    ' No item code or serial is passed here. Every parameter the query uses,
                    ' including @PATIENTNO, the flag values and, in the filtered form,
                    ' @MNGITEM_CD, has to be supplied by setSqlParam for
                    ' Enum_SqlIdx.sqlSel_LendInfo.
                    setSqlParam(db, Enum_SqlIdx.sqlSel_LendInfo, Nothing, 0)
                    .execQueryDa(dt)

                End With
            End Using
        Catch ex As Exception
            Throw
        Finally
            lngCount = 0
        End Try

        ' The return comes after the Using block, so the connection is already disposed when the
        ' table is handed back. If the query throws, the exception is rethrown and no table is
        ' returned.
        Return dt

    End Function

#End Region


End Class

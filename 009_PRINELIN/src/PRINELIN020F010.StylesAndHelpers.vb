' Colours and locks the rows of the detail grid dgv035PRINELIN020F010, switches which of its
' buttons, radio buttons and date field are enabled, builds filter and sort strings for its
' DataTables, and handles the F7, F12 and Enter keys and data returned by child screens. Data from
' the PRINELIN010F020 child screen is merged into pdtSelData and bound to the grid. The grid is
' then sorted and recounted, and its controls are re-enabled by setControlStyle. A sort string
' from the XSP020F010 screen goes through GetSortOrder into the view's Sort, after which
' setDisabledGrid restyles every row. setDisabledGrid first calls createCellStyles, which rebuilds
' shared parallel lists: csRowIndex with csRowEnabled and csRowDisabled, and csMngStatusIndex with
' csMngStatus. getRowIndex and getMngStatusIndex then find positions in those lists, so they only
' work after the rebuild.
Imports XCM
Imports XCM.clsReportBase
Imports XSP.clsCom

Partial Public Class PRINELIN020F010
    Inherits PRINELIN000F010

    '--明細一覧で使用する定数
    'メニュー起動
    '印刷起動

    '選択列
    '管理状況略名
    '管理物コード
    '更新状況
    '管理状況コード

    '一覧格納データテーブル
    '管理物マスタデータテーブル
    '管理物管理状況データテーブル

    '一覧ソート時置換え項目（項目名）
    '一覧ソート時置換え項目（項目名）

    '選択列セルスタイル
    '行スタイルインデックス（管理物管理状況コード）
    '行スタイル（管理物管理状況コード）
    '行スタイルインデックス（管理物コード）
    '行スタイル（有効）
    '行スタイル（無効）

    '文字色（標準）
    '文字色（無効データ）
    '文字色（チェックボックス計無効データ）
    '背景色（標準）
    '背景色（更新済み行）
    '背景色（更新エラー行）

    '検索種別
    Public Enum ENUM_SearchType
        '貸出日
        DATESelect = 1
        'No
        NOSelect = 2
        '帳票出力
        FromSearch = 3
    End Enum

    ''' <summary>
    ''' 更新状況
    ''' </summary>
    Enum ENUM_UPDATED
        '未更新
        UnUpdated = 0
        '更新済
        Updated = 1
        '更新エラー
        UpdateError = 9
    End Enum
    ''' <summary>
    ''' 認証依頼タブ
    ''' </summary>
    Public Enum Enum_Tokusaki
        ''' <summary>
        ''' getTokusaki maps rdo022 through rdo025 to these values in order, and eNone is also
        ''' returned when none of the four is checked.
        ''' </summary>
        eBor_Div = 1
        eBor_Nm = 2
        eLct = 3
        eNone = 4
    End Enum

    ''' <summary>
    ''' 明細一覧の返却督促済行の設定
    ''' </summary>
    Private Sub setDisabledGrid()
        Dim dgvr As DataGridViewRow
        Dim intRow As Integer
        Dim intStyle As Integer

        log(XCM.clsSysMst.logLevel.logDBG, "setDisabledGrid", "明細一覧の返却督促済行の設定")

        Try
            intRow = 0
            intStyle = 0

            'セルスタイル存在チェック、存在しない場合はセルスタイルの作成
            Call createCellStyles()

            ' Each grid row gets a selection-cell style, a row style chosen by its item code, and
            ' a status-cell colour chosen by item code plus status code.
            For Each dgvr In Me.dgv035PRINELIN020F010.Rows
                ' -1 is what VB converts True to, so this matches a ticked selection cell. Only
                ' ticked rows whose state is Updated (1) or UpdateError (9) are made read-only. A
                ' ticked row with state 9 is locked and gets csSelected(1). An unticked row with
                ' state 1 stays editable and gets csSelected(2).
                If dgvr.Cells(COL_SELECTED).Value = -1 AndAlso dgvr.Cells(COL_UPDATED).Value <> ENUM_UPDATED.UnUpdated Then
                    dgvr.Cells(COL_SELECTED).ReadOnly = True
                    CType(dgvr.Cells(COL_SELECTED), DataGridViewCheckBoxCell).FlatStyle = FlatStyle.Flat   ' Mono のチェックボックスセルは Popup を受け付けない
                    CType(dgvr.Cells(COL_SELECTED), DataGridViewCheckBoxCell).Style.ForeColor = CR_CHKDISABLEDFORECOLOR
                    If dgvr.Cells(COL_UPDATED).Value = ENUM_UPDATED.Updated Then
                        dgvr.Cells(COL_SELECTED).Style = csSelected(0)
                    Else
                        dgvr.Cells(COL_SELECTED).Style = csSelected(1)
                    End If
                Else
                    ' Every row that is not locked, whether unticked or not yet updated, gets the
                    ' default-background selection style.
                    dgvr.Cells(COL_SELECTED).Style = csSelected(2)
                End If
                '行スタイルインデックスの取得
                intRow = getRowIndex(dgvr.Cells(COL_MNGITEM_CD).Value)
                ' -1 means the row's item code is not in pdtMngItem; such a row keeps its current
                ' default style and its status cell is not coloured.
                If intRow > -1 Then
                    '行スタイルインデックスが取得できた場合、対象行スタイルの設定
                    If dgvr.Cells(COL_UPDATED).Value <> ENUM_UPDATED.UnUpdated Then
                        ' Updated and error rows keep the item's background but take the disabled
                        ' fore colour, so they look greyed while keeping the item colour.
                        dgvr.DefaultCellStyle = csRowDisabled(intRow)
                    Else
                        dgvr.DefaultCellStyle = csRowEnabled(intRow)
                    End If
                    ' The key is item code and status code joined with no separator, built the
                    ' same way as csMngStatusIndex in createCellStyles; for example item "01" with
                    ' status 2 gives "012".
                    intStyle = getMngStatusIndex(dgvr.Cells(COL_MNGITEM_CD).Value & dgvr.Cells(COL_MNGSTATUS_CD).Value.ToString)
                    '行スタイルインデックスが取得できた場合、管理状況セルに色を設定
                    If intStyle > -1 Then
                        ' Only the status cell is overridden here; the rest of the row keeps the
                        ' row default style set just above.
                        dgvr.Cells(COL_MNGSTATUS_RNM).Style = csMngStatus(intStyle)
                    End If
                End If
            Next
            ' PG9-35 Change Start 2013/08/13
            Me.dgv035PRINELIN020F010.ClearSelection()
            ' PG9-35 Change End 2013/08/13
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' セルスタイル作成
    ''' </summary>
    Private Sub createCellStyles()
        Dim intR As Integer
        Dim intG As Integer
        Dim intB As Integer
        Dim colorCell As Color
        Dim colorMngStatus As Color
        Dim csDef As DataGridViewCellStyle
        Dim csRowStyle As DataGridViewCellStyle
        Dim intRow As Integer

        log(XCM.clsSysMst.logLevel.logDBG, "createCellStyles", "セルスタイル作成")

        Try
            intR = 0
            intG = 0
            intB = 0
            intRow = 0

            '選択列スタイルの生成
            '更新済
            csSelected(0) = New DataGridViewCellStyle()
            ' csSelected slots are fixed: 0 for updated, 1 for update error and 2 for all other
            ' rows, and setDisabledGrid relies on this order.
            csSelected(0).BackColor = CR_UPDATEDBACKCOLOR
            '更新エラー
            csSelected(1) = New DataGridViewCellStyle()
            csSelected(1).BackColor = CR_UPDATEERRORBACKCOLOR
            '更新なし（貸出依頼中に除く）
            csSelected(2) = New DataGridViewCellStyle()
            csSelected(2).BackColor = CR_DEFAULTBACKCOLOR

            ' All three lists are emptied together so that position i in each one describes row i
            ' of pdtMngItem; a partial clear would make getRowIndex return indexes for the wrong
            ' style.
            csRowIndex.Clear()
            csRowEnabled.Clear()
            csRowDisabled.Clear()

            '行スタイル用データテーブル取得
            For intRow = 0 To pdtMngItem.Rows.Count - 1
                '選択色
                If Not pdtMngItem.Rows(intRow).Item("COLOR_CD_R") Is System.DBNull.Value Then
                    ' The text is implicitly converted to Integer on assignment; a DBNull
                    ' component becomes 0, so a row with no colour columns set ends up black.
                    intR = pdtMngItem.Rows(intRow).Item("COLOR_CD_R").ToString
                Else
                    intR = 0
                End If
                If Not pdtMngItem.Rows(intRow).Item("COLOR_CD_G") Is System.DBNull.Value Then
                    intG = pdtMngItem.Rows(intRow).Item("COLOR_CD_G").ToString
                Else
                    intG = 0
                End If
                If Not pdtMngItem.Rows(intRow).Item("COLOR_CD_B") Is System.DBNull.Value Then
                    intB = pdtMngItem.Rows(intRow).Item("COLOR_CD_B").ToString
                Else
                    intB = 0
                End If
                ' RGB packs the parts as R + G*256 + B*65536 and FromWin32 unpacks that value; for
                ' example 255,0,0 gives 255, which is red.
                colorCell = ColorTranslator.FromWin32(RGB(intR, intG, intB))

                ' The item code is stored at the same position as the two styles added below; this
                ' is what getRowIndex searches.
                csRowIndex.Add(pdtMngItem.Rows(intRow).Item("MNGITEM_CD").ToString)

                '標準状態
                csRowStyle = New DataGridViewCellStyle()
                csRowStyle.ForeColor = CR_DEFAULTFORECOLOR
                'PG9-29 Add Start 2013/08/12
                csRowStyle.BackColor = colorCell
                'PG9-29 Add End 2013/08/12
                csRowStyle.SelectionForeColor = csRowStyle.ForeColor
                ' The selection colours equal the normal colours, so selecting a row does not
                ' change how it looks.
                csRowStyle.SelectionBackColor = colorCell
                csRowEnabled.Add(csRowStyle)
                '無効データ
                csDef = New DataGridViewCellStyle()
                csDef.ForeColor = CR_DISABLEFORECOLOR
                'PG9-29 Add Start 2013/08/12
                csDef.BackColor = colorCell
                'PG9-29 Add End 2013/08/12
                csDef.SelectionForeColor = csDef.ForeColor
                csDef.SelectionBackColor = colorCell
                ' The disabled style differs from the enabled one only in its fore colour; both
                ' use the item's colour as background.
                csRowDisabled.Add(csDef)
            Next

            '管理状況コードスタイル
            csMngStatusIndex.Clear()
            ' The status list is rebuilt after the item lists on purpose, because each status
            ' style copies its background from csRowEnabled.
            csMngStatus.Clear()
            '行スタイル用データテーブル取得
            For intRow = 0 To pdtMngStatus.Rows.Count - 1
                '選択色
                If Not pdtMngStatus.Rows(intRow).Item("COLOR_CD_R") Is System.DBNull.Value Then
                    intR = pdtMngStatus.Rows(intRow).Item("COLOR_CD_R").ToString
                Else
                    intR = 0
                End If
                If Not pdtMngStatus.Rows(intRow).Item("COLOR_CD_G") Is System.DBNull.Value Then
                    intG = pdtMngStatus.Rows(intRow).Item("COLOR_CD_G").ToString
                Else
                    intG = 0
                End If
                If Not pdtMngStatus.Rows(intRow).Item("COLOR_CD_B") Is System.DBNull.Value Then
                    intB = pdtMngStatus.Rows(intRow).Item("COLOR_CD_B").ToString
                Else
                    intB = 0
                End If
                colorMngStatus = ColorTranslator.FromWin32(RGB(intR, intG, intB))
                ' The key is item code plus status code with no separator, which is the format
                ' setDisabledGrid passes to getMngStatusIndex.
                csMngStatusIndex.Add( _
                    pdtMngStatus.Rows(intRow).Item("MNGITEM_CD").ToString _
                    & pdtMngStatus.Rows(intRow).Item("MNGSTATUS_CD").ToString)
                csRowStyle = New DataGridViewCellStyle()
                ' For a status cell, the status colour becomes the text colour, not the
                ' background.
                csRowStyle.ForeColor = colorMngStatus
                'PG9-29 Add Start 2013/08/13
                intG = getRowIndex(pdtMngStatus.Rows(intRow).Item("MNGITEM_CD").ToString)
                If intG > -1 Then
                    ' The status cell takes the background of its item's enabled row style. If the
                    ' item code is not found, BackColor stays unset and the selection background
                    ' below copies that unset value.
                    csRowStyle.BackColor = csRowEnabled(intG).BackColor
                End If
                'PG9-29 Add End 2013/08/13
                csRowStyle.SelectionForeColor = csRowStyle.ForeColor
                csRowStyle.SelectionBackColor = csRowStyle.BackColor
                csMngStatus.Add(csRowStyle)
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データグリッドビュー行スタイルインデックス取得
    ''' </summary>
    ''' <param name="strMngItem_Cd">管理物コード</param>
    ''' <returns>インデックス値</returns>
    Private Function getRowIndex(ByVal strMngItem_Cd As String) As Integer
        Dim intIx As Integer

        log(XCM.clsSysMst.logLevel.logDBG, "getRowIndex", "データグリッドビュー行スタイルインデックス取得")

        Try
            'DataGridViewの行を取得
            For intIx = 0 To csRowIndex.Count - 1
                ' This is a linear search in list order, so with duplicate item codes the first
                ' match wins.
                If csRowIndex(intIx) = strMngItem_Cd Then
                    Return intIx
                End If
            Next
            ' -1 tells callers that the code has no style; both callers check for it before
            ' indexing.
            Return -1
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' データグリッドビュー管理状況スタイルインデックス取得
    ''' </summary>
    ''' <returns>インデックス値</returns>
    Private Function getMngStatusIndex(ByVal strKey As String) As Integer
        Dim intIx As Integer

        log(XCM.clsSysMst.logLevel.logDBG, "getMngStatusIndex", "データグリッドビュー管理状況スタイルインデックス取得")

        Try
            'DataGridViewの行を取得
            For intIx = 0 To csMngStatusIndex.Count - 1
                ' This is an exact string match against the item-and-status keys built in
                ' createCellStyles, returning the first match.
                If csMngStatusIndex(intIx) = strKey Then
                    Return intIx
                End If
            Next
            Return -1
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' DBNullチェック
    ''' </summary>
    ''' <param name="obj">対象項目</param>
    ''' <param name="strValue">置換文字列</param>
    Private Function chgDBNull(ByVal obj As Object, ByVal strValue As String) As String
        Dim strRet As String

        Try
            ' DBNull is swapped for the caller's text; any other value is converted with CType, so
            ' a number comes back as its text form.
            If obj Is System.DBNull.Value Then
                strRet = strValue
            Else
                strRet = CType(obj, String)
            End If
            Return strRet
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 更新済み行の有無チェック
    ''' </summary>
    ''' <returns>有無</returns>
    Private Function chkUpdated() As Boolean
        Dim dgvr As DataGridViewRow

        log(XCM.clsSysMst.logLevel.logDBG, "chkUpdated", "更新済み行の有無チェック")

        Try
            For Each dgvr In Me.dgv035PRINELIN020F010.Rows
                ' Rows with state UpdateError do not count, and neither do unticked updated rows;
                ' a single ticked Updated row makes this True.
                If dgvr.Cells(COL_SELECTED).Value = -1 AndAlso dgvr.Cells(COL_UPDATED).Value = ENUM_UPDATED.Updated Then
                    Return True
                End If
            Next
            Return False
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' コントロールのスタイルを変更
    ''' </summary>
    Private Sub setControlStyle()
        log(XCM.clsSysMst.logLevel.logDBG, "setControlStyle", "コントロールのスタイルを変更")

        Try
            '明細一覧に1件でもデータが存在する場合
            If Me.dgv035PRINELIN020F010.Rows IsNot Nothing AndAlso Me.dgv035PRINELIN020F010.Rows.Count > 0 Then
                ' The first seven controls and the last nine are swapped between the two branches,
                ' while btn030 stays enabled whenever rows exist. F7KeyProc reads btn038.Enabled,
                ' so this choice also decides whether F7 does anything.
                If chkUpdated() Then
                    btn026PRINELIN020F010.Enabled = False
                    btn027PRINELIN020F010.Enabled = False
                    btn028PRINELIN020F010.Enabled = False
                    btn029PRINELIN020F010.Enabled = False
                    btn030PRINELIN020F010.Enabled = True
                    dte037PRINELIN020F010.Enabled = False
                    btn038PRINELIN020F010.Enabled = False
                    rdo042PRINELIN020F010.Enabled = True
                    rdo043PRINELIN020F010.Enabled = True
                    btn044PRINELIN020F010.Enabled = True
                    btn045PRINELIN020F010.Enabled = True
                    btn046PRINELIN020F010.Enabled = True
                    rdo049PRINELIN020F010.Enabled = True
                    rdo050PRINELIN020F010.Enabled = True
                    rdo053PRINELIN020F010.Enabled = True
                    rdo054PRINELIN020F010.Enabled = True
                Else
                    btn026PRINELIN020F010.Enabled = True
                    btn027PRINELIN020F010.Enabled = True
                    btn028PRINELIN020F010.Enabled = True
                    btn029PRINELIN020F010.Enabled = True
                    btn030PRINELIN020F010.Enabled = True
                    dte037PRINELIN020F010.Enabled = True
                    btn038PRINELIN020F010.Enabled = True
                    rdo042PRINELIN020F010.Enabled = False
                    rdo043PRINELIN020F010.Enabled = False
                    btn044PRINELIN020F010.Enabled = False
                    btn045PRINELIN020F010.Enabled = False
                    btn046PRINELIN020F010.Enabled = False
                    rdo049PRINELIN020F010.Enabled = False
                    rdo050PRINELIN020F010.Enabled = False
                    rdo053PRINELIN020F010.Enabled = False
                    rdo054PRINELIN020F010.Enabled = False
                End If
            Else
                btn026PRINELIN020F010.Enabled = False
                btn027PRINELIN020F010.Enabled = False
                btn028PRINELIN020F010.Enabled = False
                btn029PRINELIN020F010.Enabled = False
                btn030PRINELIN020F010.Enabled = False
                dte037PRINELIN020F010.Enabled = False
                btn038PRINELIN020F010.Enabled = False
                rdo042PRINELIN020F010.Enabled = False
                rdo043PRINELIN020F010.Enabled = False
                btn044PRINELIN020F010.Enabled = False
                btn045PRINELIN020F010.Enabled = False
                btn046PRINELIN020F010.Enabled = False
                rdo049PRINELIN020F010.Enabled = False
                rdo050PRINELIN020F010.Enabled = False
                rdo053PRINELIN020F010.Enabled = False
                rdo054PRINELIN020F010.Enabled = False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 貸出情報PrimaryKey作成
    ''' </summary>
    ''' <param name="dt">作成したいデータテーブル</param>
    ''' <returns>作成したデータテーブル</returns>
    Private Function setPrimaryKeyLendInfo(ByVal dt As DataTable) As DataTable

        log(XCM.clsSysMst.logLevel.logDBG, "setPrimaryKeyLendInfo", "貸出情報PrimaryKey作成")

        Try
            ' PK設定されていないDataTable
            If dt IsNot Nothing AndAlso dt.PrimaryKey.Length = 0 Then
                ' Dim aryPk(3) declares indexes 0 to 3, so the key has four columns.
                Dim aryPk(3) As DataColumn
                aryPk(0) = dt.Columns("PATIENT_NO")
                aryPk(1) = dt.Columns("MNGITEM_CD")
                aryPk(2) = dt.Columns("SERIAL_NO")
                aryPk(3) = dt.Columns("LENDSERIAL_NO")
                dt.PrimaryKey = aryPk
            End If

            ' The same table instance that was passed in is returned.
            Return dt
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 管理物マスタデータテーブルWhere文作成
    ''' </summary>
    ''' <param name="strMngItem_Cd">対象IDコード</param>
    ''' <returns>Where文</returns>
    Private Function getWhereMngItem(ByVal strMngItem_Cd As String) As String
        Dim strWhere As String

        log(XCM.clsSysMst.logLevel.logDBG, "getWhereMngItem", "管理物マスタデータテーブルWhere文作成")

        Try
            strWhere = ""
            ' The code goes through cliCom.getDtItmValue before being put inside single quotes,
            ' giving an expression of the form MNGITEM_CD = '...' for a DataTable filter.
            strWhere = "MNGITEM_CD = '" & cliCom.getDtItmValue(strMngItem_Cd) & "'"

            Return strWhere
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 管理物管理状況データテーブルWhere文作成
    ''' </summary>
    ''' <param name="strMngItem_Cd">対象IDコード</param>
    ''' <param name="strMngStatus_Cd">対象管理状況コード</param>
    ''' <returns>Where文</returns>
    Private Function getWhereMngItemMngStatus( _
            ByVal strMngItem_Cd As String, _
            ByVal strMngStatus_Cd As String) As String
        Dim strWhere As String

        log(XCM.clsSysMst.logLevel.logDBG, "getWhereMngItemMngStatus", "管理物管理状況データテーブルWhere文作成")

        Try
            strWhere = ""
            ' Both codes are passed through cliCom.getDtItmValue and quoted, then joined with AND,
            ' so a match needs both columns equal.
            strWhere = "MNGITEM_CD = '" & cliCom.getDtItmValue(strMngItem_Cd) _
                & "' AND MNGSTATUS_CD = '" & cliCom.getDtItmValue(strMngStatus_Cd) & "'"

            Return strWhere
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 【返却督促タブ】督促先インデックス取得
    ''' </summary>
    Private Function getTokusaki() As Enum_Tokusaki
        log(XCM.clsSysMst.logLevel.logDBG, "getTokusaki", "【返却督促タブ】督促先インデックス取得 START")

        Try
            ' Select Case True tests the cases from top to bottom and returns for the first
            ' checked radio button.
            Select Case True
                Case rdo022PRINELIN020F010.Checked
                    Return Enum_Tokusaki.eBor_Div
                Case rdo023PRINELIN020F010.Checked
                    Return Enum_Tokusaki.eBor_Nm
                Case rdo024PRINELIN020F010.Checked
                    Return Enum_Tokusaki.eLct
                Case rdo025PRINELIN020F010.Checked
                    Return Enum_Tokusaki.eNone
                Case Else
                    Return Enum_Tokusaki.eNone
            End Select

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' ソート文字列付加
    ''' </summary>
    ''' <param name="strSort">ソート文字列</param>
    ''' <returns>ソート文字列</returns>
    Private Function GetSortOrder(ByVal strSort As String) As String
        Dim strOrder As String
        Dim strNewSort As String
        Dim strOrders() As String
        Dim blnReplace As Boolean
        Dim intIx As Integer
        Dim intIx2 As Integer

        log(XCM.clsSysMst.logLevel.logDBG, "GetSortOrder", "ソート文字列付加")

        Try
            strOrder = ""

            '部署コードソート
            If rdo022PRINELIN020F010.Checked Then
                ' The prefix depends on the radio button checked, so the grouping columns always
                ' sort ahead of the user's columns; if none of the three is checked, no prefix is
                ' added.
                strOrder += "STD_DSPORDER,"
                'PG-17 Change START
                strOrder += "STAFFDIV_CD,"
                'PG-17 Change END
                '貸出者漢字氏名ソート
            ElseIf rdo023PRINELIN020F010.Checked Then
                strOrder += "BORROWER_NM_SORT,"
                strOrder += "STF_DSPORDER,"
                ' PG-13 Add Start 2012/07/12
                strOrder += "BORROWER_CD,"
                ' PG-13 Add End 2012/07/12
                strOrder += "STD_DSPORDER,"
                'PG-17 Change START
                strOrder += "STAFFDIV_CD,"
                'PG-17 Change END
                '棚コードソート

            ElseIf rdo024PRINELIN020F010.Checked Then
                strOrder += "MIL_DSPORDER,"
                strOrder += "LCT_CD,"
            End If

            strNewSort = ""
            ' Each comma-separated entry is compared with SortBefore after removing " DESC". The
            ' replacement is applied to the whole entry, so the direction is kept. For example, "A
            ' DESC,B" with SortBefore(0)="A" and SortAfter(0)="A_SORT" becomes "A_SORT DESC, B, ".
            strOrders = strSort.Split(",")
            For intIx = 0 To strOrders.Length - 1
                blnReplace = False
                For intIx2 = 0 To SortBefore.Length - 1
                    If SortBefore(intIx2) = strOrders(intIx).Replace(" DESC", "") Then
                        ' SortAfter is indexed with the same position as SortBefore, so it needs
                        ' at least as many entries.
                        strNewSort = strNewSort _
                         & strOrders(intIx).Replace(SortBefore(intIx2), SortAfter(intIx2)) & ", "
                        blnReplace = True
                        Exit For
                    End If
                Next
                If Not blnReplace Then
                    strNewSort = strNewSort & strOrders(intIx) & ", "
                End If
            Next
            ' The three fixed columns at the end make rows equal on every earlier column still
            ' come out in a set order. With rdo024 checked and the example above, the result is
            ' "MIL_DSPORDER,LCT_CD,A_SORT DESC, B, PATIENT_NO,MNGITEM_CD,SERIAL_NO".
            Return strOrder & strNewSort & "PATIENT_NO,MNGITEM_CD,SERIAL_NO"

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' フォームを閉じる
    ''' </summary>
    Private Sub closeForm()
        log(XCM.clsSysMst.logLevel.logDBG, "closeForm", "フォームを閉じる")
        Try
            Me.Close()

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' マスク入力様式変更_貸出依頼
    ''' </summary>
    Private Sub setMaskMode_Receipt()
        Try
            'IDマスク
            If rdo013PRINELIN020F010.Checked Then
                ' Each radio button picks a mask mode for msk015 at the same width and then puts
                ' focus and the caret in it.
                Me.msk015PRINELIN020F010.MaskMode = BT_Mask.Enm_MaskMode.ePatternInputB
                Me.msk015PRINELIN020F010.Width = 86
                Me.msk015PRINELIN020F010.Focus()
                Me.msk015PRINELIN020F010.Select(0, 0)
                'No欄マスク
            ElseIf rdo016PRINELIN020F010.Checked Then
                Me.msk015PRINELIN020F010.MaskMode = BT_Mask.Enm_MaskMode.eFree
                Me.msk015PRINELIN020F010.Width = 86
                Me.msk015PRINELIN020F010.Focus()
                Me.msk015PRINELIN020F010.Select(0, 0)
                'No欄マスク
            ElseIf rdo014PRINELIN020F010.Checked Then
                Me.msk015PRINELIN020F010.MaskMode = BT_Mask.Enm_MaskMode.eNumberZero
                Me.msk015PRINELIN020F010.Width = 86
                Me.msk015PRINELIN020F010.Focus()
                ' Unlike the other two modes, the number mode puts the caret at position 1 rather
                ' than 0.
                Me.msk015PRINELIN020F010.Select(1, 0)
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Ｆ7キー押下処理
    ''' </summary>
    ''' <returns>判定(boolean)</returns>
    Public Overrides Function F7KeyProc() As Boolean

        log(XCM.clsSysMst.logLevel.logNML, "F7KeyProc", "Ｆ７キー押下処理")

        Try
            ' F7 runs execUrgedBack only when btn038 is enabled, so it follows the state
            ' setControlStyle set; True is returned either way.
            If btn038PRINELIN020F010.Enabled Then
                execUrgedBack()
            End If
            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function


    ''' <summary>
    ''' Ｆ12キー押下処理
    ''' </summary>
    ''' <returns>判定(boolean)</returns>
    Public Overrides Function F12KeyProc() As Boolean

        log(XCM.clsSysMst.logLevel.logNML, "F12KeyProc", "Ｆ１２キー押下処理")

        Try
            ' PG9-9 Change START 2013/03/11
            Me.AutoValidate = Windows.Forms.AutoValidate.Disable
            ' PG9-9 Change END 2013/03/11
            closeForm()
            ' Validation is turned off before the close, so a value failing validation in the
            ' focused control cannot stop the form from closing.
            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function


    ''' <summary>
    ''' enterキー押下処理
    ''' </summary>
    ''' <returns>判定(boolean)</returns>
    Public Overrides Function EnterProc() As Boolean

        log(XCM.clsSysMst.logLevel.logDBG, "EnterProc", "Enterキー押下処理")

        Try
            '患者ID欄でEnter押下の場合
            If Me.ActiveControl.Equals(Me.msk015PRINELIN020F010) Then

                ' If any child control fails validation, the search does not run and False is
                ' returned.
                If Not Me.ValidateChildren() Then
                    Return False
                End If
                '検索処理
                Call srcUrgedBackNumer()
                ' The base Enter handling below runs only when focus is not in msk015.
                Return True
            End If
        Catch ex As Exception
            Throw
        End Try

        ' Exceptions thrown above are rethrown, so this line is reached only when the msk015
        ' branch was not taken.
        Return MyBase.EnterProc()

    End Function

    ''' <summary>
    ''' 子画面処理後の処理
    ''' </summary>
    ''' <param name="ret">戻り値(Enum_FormReturn)</param>
    ''' <param name="de">戻り値(DictionaryEntry)</param>
    Public Overrides Sub rcvData(ByVal ret As frmBase.Enum_FormReturn, ByVal de As DictionaryEntry)
        Dim dt As DataTable

        log(XCM.clsSysMst.logLevel.logDBG, "rcvData", "子画面処理後の処理")

        Try
            ' de.Key names the child screen that returned; keys not listed here go straight to the
            ' base handler.
            Select Case de.Key
                'メニュー起動以外は、子画面で何もしないとAddされるので削除
                Case CST_PRINELIN010F020
                    If ret = frmBase.Enum_FormReturn.OK Then

                        If pdtSelData IsNot Nothing Then
                            ' When a ticked row has already been updated, the old results are
                            ' cleared first, so the new data replaces them instead of being merged
                            ' into them.
                            If chkUpdated() Then
                                pdtSelData.Rows.Clear()
                            End If
                        End If
                        Me.Cursor = Cursors.WaitCursor
                        ' dt and de.Value are the same object, so the disposal steps below act on
                        ' one table.
                        dt = CType(de.Value, DataTable)
                        Try
                            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then

                                '取得したデータをマージ、一覧に表示
                                pdtSelData = mergeDataTable(pdtSelData, dt)
                                ' pdtSelData holds the merged result returned by mergeDataTable
                                ' and becomes the grid's data source.
                                Me.dgv035PRINELIN020F010.DataSource = pdtSelData
                            Else
                                'データが取得できない場合、メッセージを表示して終了
                                showMsg("E0004")
                            End If
                        Finally
                            If dt IsNot Nothing Then
                                dt.Dispose()
                            End If
                        End Try
                        If de.Value IsNot Nothing Then
                            CType(de.Value, DataTable).Dispose()
                        End If
                        ' de is a structure passed ByVal, so clearing Value changes only this
                        ' copy, and MyBase.rcvData then gets Nothing as the value.
                        de.Value = Nothing

                        'ソートを実行
                        Call sortDataTable()

                        ' The count, the control enablement and the focus are updated only after
                        ' the sort, so they reflect the final grid.
                        Call updDisplayCount()

                        setControlStyle()

                        chk005PRINELIN020F010.Focus()

                    End If
                Case CST_XSP020F010
                    If ret = frmBase.Enum_FormReturn.OK Then
                        If Me.dgv035PRINELIN020F010.DataSource IsNot Nothing Then
                            ' Here de.Value carries the sort text; GetSortOrder adds the grouping
                            ' prefix and fixed trailing columns before it is applied to the bound
                            ' table's DefaultView.
                            CType(Me.dgv035PRINELIN020F010.DataSource, DataTable).DefaultView.Sort = GetSortOrder(de.Value.ToString)
                            ' Styles are set on grid rows, not on the data, so they are applied
                            ' again after the view order changes.
                            Call setDisabledGrid()
                        End If

                    End If
            End Select
        Catch ex As Exception
            Throw
        Finally
            ' The cursor is reset in Finally, so the wait cursor set for PRINELIN010F020 is
            ' cleared even when an exception is rethrown.
            Me.Cursor = Cursors.Default
        End Try

        ' The base handler is called for every key after this handling finishes.
        MyBase.rcvData(ret, de)

    End Sub

End Class

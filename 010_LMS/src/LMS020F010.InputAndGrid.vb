' Fills and clears the item-entry fields of the form from the grid's bound DataTable, keeps the
' grid's selection and per-row colours in step, and routes the F7, F5 and Enter keys. The code
' typed in txt004 is the key. setInput and chkDataCount look it up by MNGITEM_CD in the DataTable,
' while getGridCount searches the grid's first column for it, and selGridRecord uses that index to
' reselect a row after a save or delete. setInput decides whether a stored record is shown, then
' calls setDivTipe_Enable to lock or free the division input-type controls. F7 and F5 run the base
' class before UpdProc or DelProc, and Enter on a grid cell calls SelLTM_MNGITEM.
Imports XCM

Partial Public Class LMS020F010
    Inherits LMS.LMS000F010

    '＜見出し項目設定＞
#Region "setInput"
    ''' <summary>
    ''' 各入力項目表示
    ''' </summary>
    ''' <remarks>選択された行の各項目を入力部に表示する</remarks>
    Private Sub setInput()
        '========================
        'ログ出力
        '========================
        log(clsSysMst.logLevel.logDBG, "setInput", "各入力項目表示 Start")

        ' Every Catch in this class only rethrows with a bare Throw, which keeps the original
        ' stack trace, so errors reach the caller unchanged.
        Try
            ' With no DataSource bound, neither branch runs and every field keeps whatever it
            ' showed before.
            If Not IsNothing(dgv101LMS020F010.DataSource) Then
                Dim dt As DataTable = dgv101LMS020F010.DataSource

                ' The typed code is passed through cliCom.getDtItmValue and quoted into a Select
                ' filter on MNGITEM_CD, giving the matching rows of the bound table.
                Dim rows() As DataRow = dt.Select("MNGITEM_CD='" & cliCom.getDtItmValue(Me.txt004LMS020F010.Text) & "'")
                ' Only the local reference is dropped; the grid still holds the table and the rows
                ' array stays usable.
                dt = Nothing

                ' Comparisons bind left to right, so the second test reads (ActiveControl.Name =
                ' btn006 name) = False, which is true when focus is not on btn006. A record is
                ' shown only for exactly one match; no match, several matches or focus on btn006
                ' clear the fields instead.
                If rows.Length = 1 And ActiveControl.Name = btn006LMS000F010.Name = False Then

                    '見出し項目表示
                    Me.txt006LMS020F010.Text = rows(0).Item("MNGITEM_NM").ToString()
                    Me.txt008LMS020F010.Text = rows(0).Item("MNGITEM_RNM").ToString()
                    Me.txt011LMS020F010.Text = rows(0).Item("DIV1TITLE").ToString()
                    Me.txt013LMS020F010.Text = rows(0).Item("DIV1TITLE_RNM").ToString()
                    Me.cmb102LMS020F010.Text = rows(0).Item("DIV1TEXT_FLG").ToString()
                    Me.txt020LMS020F010.Text = rows(0).Item("DIV2TITLE").ToString()
                    Me.txt022LMS020F010.Text = rows(0).Item("DIV2TITLE_RNM").ToString()
                    Me.cmb104LMS020F010.Text = rows(0).Item("DIV2TEXT_FLG").ToString()
                    Me.txt033LMS020F010.Text = rows(0).Item("DATE1TITLE").ToString()
                    Me.txt035LMS020F010.Text = rows(0).Item("DATE1TITLE_RNM").ToString()
                    ' The flag text is converted to a number for this comparison, so only a value
                    ' equal to 0 leaves the box unchecked; any other number, e.g. 1 or -1, checks
                    ' it.
                    If rows(0).Item("DATE1NEED_FLG").ToString() = 0 Then
                        Me.chk037LMS020F010.Checked = False
                    Else
                        Me.chk037LMS020F010.Checked = True
                    End If
                    Me.txt057LMS020F010.Text = rows(0).Item("DATE2TITLE").ToString()
                    Me.txt059LMS020F010.Text = rows(0).Item("DATE2TITLE_RNM").ToString()
                    If rows(0).Item("DATE2NEED_FLG").ToString() = 0 Then
                        Me.chk061LMS020F010.Checked = False
                    Else
                        Me.chk061LMS020F010.Checked = True
                    End If
                    ' Unlike the two date flags above, only -1 checks this box; 0, 1 or any other
                    ' value leaves it unchecked.
                    If rows(0).Item("BYOREKINONEED_FLG").ToString() = -1 Then
                        Me.chk110LMS020F010.Checked = True
                    Else
                        Me.chk110LMS020F010.Checked = False
                    End If
                    Me.txt040LMS020F010.Text = rows(0).Item("MNGITEMCMB1TITLE").ToString()
                    Me.txt042LMS020F010.Text = rows(0).Item("MNGITEMCMB1TITLE_RNM").ToString()
                    Me.txt052LMS020F010.Text = rows(0).Item("MNGITEMCMB2TITLE").ToString()
                    Me.txt054LMS020F010.Text = rows(0).Item("MNGITEMCMB2TITLE_RNM").ToString()
                    Me.txt064LMS020F010.Text = rows(0).Item("MNGITEMTEXT1TITLE").ToString()
                    Me.txt066LMS020F010.Text = rows(0).Item("MNGITEMTEXT1TITLE_RNM").ToString()
                    Me.txt076LMS020F010.Text = rows(0).Item("MNGITEMTEXT2TITLE").ToString()
                    Me.txt078LMS020F010.Text = rows(0).Item("MNGITEMTEXT2TITLE_RNM").ToString()
                    Me.txt045LMS020F010.Text = rows(0).Item("MNGITEMCHK1TITLE").ToString()
                    Me.txt049LMS020F010.Text = rows(0).Item("MNGITEMCHK1TITLE1").ToString()
                    Me.txt069LMS020F010.Text = rows(0).Item("MNGITEMCHK2TITLE").ToString()
                    Me.txt073LMS020F010.Text = rows(0).Item("MNGITEMCHK2TITLE1").ToString()
                    Me.txt081LMS020F010.Text = rows(0).Item("MNGITEMCHK3TITLE").ToString()
                    Me.txt085LMS020F010.Text = rows(0).Item("MNGITEMCHK3TITLE1").ToString()
                    Me.txt088LMS020F010.Text = rows(0).Item("MNGITEMCHK4TITLE").ToString()
                    Me.txt092LMS020F010.Text = rows(0).Item("MNGITEMCHK4TITLE1").ToString()
                    ' The label previews the item. Its background is built from the row's red,
                    ' green and blue columns, each passed through chkcolorCD_NULL first, and its
                    ' text is the item name set just below.
                    Me.lbl094LMS020F010.BackColor = Color.FromArgb(chkcolorCD_NULL(rows(0).Item("COLOR_CD_R")), chkcolorCD_NULL(rows(0).Item("COLOR_CD_G")), chkcolorCD_NULL(rows(0).Item("COLOR_CD_B")))
                    Me.lbl094LMS020F010.Text = rows(0).Item("MNGITEM_NM").ToString()
                    Me.num096LMS020F010.Text = rows(0).Item("DSPORDER").ToString()
                    Me.cmb099LMS020F010.Text = rows(0).Item("FIXED_CD1").ToString()
                    Me.txt107LMS020F010.Text = rows(0).Item("BYOREKITITLE").ToString()
                    Me.txt109LMS020F010.Text = rows(0).Item("BYOREKITITLE_RNM").ToString()
                    ' As on save and on the grid load: only -1 checks the box.
                    If rows(0).Item("DOCTORDSP_FLG").ToString() = -1 Then
                        Me.chk112LMS020F010.Checked = True
                    Else
                        Me.chk112LMS020F010.Checked = False
                    End If
                    Me.txt115LMS020F010.Text = rows(0).Item("MNGITEMTEXT3TITLE").ToString()
                    Me.txt117LMS020F010.Text = rows(0).Item("MNGITEMTEXT3TITLE_RNM").ToString()

                    '区分種類選択コントロール
                    setDivTipe_Enable(1)
                Else
                    '各入力項目クリア
                    Me.txt006LMS020F010.Text = ""
                    Me.txt008LMS020F010.Text = ""
                    Me.txt011LMS020F010.Text = ""
                    Me.txt013LMS020F010.Text = ""
                    ' Clearing puts the combo text at 0, shown as "0", rather than empty, unlike
                    ' cmb099 further down, which is set to an empty string.
                    Me.cmb102LMS020F010.Text = 0
                    Me.txt020LMS020F010.Text = ""
                    Me.txt022LMS020F010.Text = ""
                    Me.cmb104LMS020F010.Text = 0
                    Me.txt033LMS020F010.Text = ""
                    Me.txt035LMS020F010.Text = ""
                    Me.chk037LMS020F010.Checked = False
                    Me.txt057LMS020F010.Text = ""
                    Me.txt059LMS020F010.Text = ""
                    Me.chk061LMS020F010.Checked = False
                    Me.chk110LMS020F010.Checked = False
                    Me.txt040LMS020F010.Text = ""
                    Me.txt042LMS020F010.Text = ""
                    Me.txt052LMS020F010.Text = ""
                    Me.txt054LMS020F010.Text = ""
                    Me.txt064LMS020F010.Text = ""
                    Me.txt066LMS020F010.Text = ""
                    Me.txt076LMS020F010.Text = ""
                    Me.txt078LMS020F010.Text = ""
                    Me.txt045LMS020F010.Text = ""
                    Me.txt049LMS020F010.Text = ""
                    Me.txt069LMS020F010.Text = ""
                    Me.txt073LMS020F010.Text = ""
                    Me.txt081LMS020F010.Text = ""
                    Me.txt085LMS020F010.Text = ""
                    Me.txt088LMS020F010.Text = ""
                    Me.txt092LMS020F010.Text = ""
                    Me.lbl094LMS020F010.Text = ""
                    ' With no row to take RGB values from, the preview falls back to the system
                    ' control colour.
                    Me.lbl094LMS020F010.BackColor = System.Drawing.SystemColors.Control
                    Me.num096LMS020F010.Text = ""
                    Me.cmb099LMS020F010.Text = ""
                    Me.txt107LMS020F010.Text = ""
                    Me.txt109LMS020F010.Text = ""
                    Me.chk112LMS020F010.Checked = False
                    Me.txt115LMS020F010.Text = ""
                    Me.txt117LMS020F010.Text = ""

                    '区分種類選択コントロール
                    setDivTipe_Enable(0)

                End If
            End If

        Catch ex As Exception
            '例外発生時処理
            Throw
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' データの有無チェック
    ''' </summary>
    Private Function chkDataCount() As Boolean
        '========================
        'ログ出力
        '========================
        log(clsSysMst.logLevel.logDBG, "chkDataCount", "データの有無チェック Start")

        Try
            ' When no DataSource is bound the If is skipped and the function falls through,
            ' returning False, the Boolean default.
            If Not IsNothing(dgv101LMS020F010.DataSource) Then
                Dim dt As DataTable = dgv101LMS020F010.DataSource

                ' Same filter as setInput but without the focus test, so the answer is whether the
                ' typed code names exactly one loaded record.
                Dim rows() As DataRow = dt.Select("MNGITEM_CD='" & cliCom.getDtItmValue(Me.txt004LMS020F010.Text) & "'")
                dt = Nothing

                ' Several rows with the same code count as no data, just like none.
                If rows.Length = 1 Then
                    Return True
                Else
                    Return False
                End If

            End If

        Catch ex As Exception
            '例外発生時処理
            Throw
        End Try

    End Function

    ''' <summary>
    ''' グリッドの選択レコード取得
    ''' </summary>
    ''' <remarks>選択行を取得</remarks>
    Private Function getGridCount() As Integer

        '========================
        'ログ出力
        '========================
        log(clsSysMst.logLevel.logDBG, "getGridCount", "グリッドの選択レコード取得 Start")

        Try
            ' Stays 0 when no row matches, so a miss cannot be told apart from a match on the
            ' first row.
            Dim selGrid As Integer = 0

            ' The loop does not stop at a hit, so if several rows match, the index of the last one
            ' is returned.
            For lngCnt As Integer = 0 To dgv101LMS020F010.RowCount - 1

                Dim strCode As String = CStr(Me.dgv101LMS020F010.Rows(lngCnt).Cells(0).Value)

                ' Compares the raw text box value, not the getDtItmValue result used by setInput,
                ' with the first cell under the current culture, ignoring case, kana type and
                ' width; e.g. full-width "ＡＢ" equals "ab".
                If System.Globalization.CultureInfo.CurrentCulture.CompareInfo.Compare(Me.txt004LMS020F010.Text, strCode, System.Globalization.CompareOptions.IgnoreCase Or System.Globalization.CompareOptions.IgnoreKanaType Or System.Globalization.CompareOptions.IgnoreWidth) = 0 Then
                    selGrid = lngCnt
                End If
            Next

            Return selGrid

        Catch ex As Exception
            '例外発生時処理
            Throw
        End Try

    End Function

    ''' <summary>
    ''' データグリッドの行選択処理
    ''' </summary>
    ''' <remarks>
    ''' <para>selectNo = 表示するレコードのindex</para>
    ''' <para>Prc = 0:追加・更新時
    '''            1:削除時</para>
    ''' </remarks>
    Private Sub selGridRecord(ByVal selectNo As Integer, ByVal Prc As Integer)
        '========================
        'ログ出力
        '========================
        log(clsSysMst.logLevel.logDBG, "selGridRecord", "グリッドのレコード選択処理 Start")

        Try
            ' Prc 0, after add or update, looks the typed code up again; Prc 1, after delete, uses
            ' the index the caller passes.
            Select Case Prc
                Case 0
                    ' The passed selectNo is discarded here and replaced by the grid index of the
                    ' code in txt004.
                    selectNo = getGridCount()

                    ' A zero from getGridCount means either no match or a match on row 0. Both
                    ' fall to the Else branch, which selects row 0 when the grid has any rows.
                    If selectNo <> 0 Then
                        Me.dgv101LMS020F010.Rows.Item(selectNo).Selected = True
                        ' Scrolling makes the selected row the first visible one, so it is on
                        ' screen.
                        Me.dgv101LMS020F010.FirstDisplayedScrollingRowIndex = selectNo
                    Else
                        If dgv101LMS020F010.Rows.Count > 0 Then
                            Me.dgv101LMS020F010.Rows.Item(0).Selected = True
                            Me.dgv101LMS020F010.FirstDisplayedScrollingRowIndex = 0
                        End If
                    End If
                Case 1
                    Select Case selectNo
                        ' Case 0 is tested first, so with an empty grid (RowCount 0) this case
                        ' wins and the next one, which would index row -1, is never reached.
                        Case 0
                            '処理無し（何も選択しない）
                        Case Me.dgv101LMS020F010.RowCount
                            ' selectNo equal to RowCount points one past the end, as after
                            ' deleting the last row. E.g. with 5 rows, deleting index 4 leaves
                            ' RowCount 4, and row 3, the new last row, is selected.
                            Me.dgv101LMS020F010.Rows.Item((Me.dgv101LMS020F010.RowCount - 1)).Selected = True
                            Me.dgv101LMS020F010.FirstDisplayedScrollingRowIndex = (Me.dgv101LMS020F010.RowCount - 1)
                        Case Is < Me.dgv101LMS020F010.RowCount
                            ' In range, the same index now holds the row that followed the deleted
                            ' one; e.g. deleting index 2 of 5 selects the former index 3, now at
                            ' index 2.
                            Me.dgv101LMS020F010.Rows.Item(selectNo).Selected = True
                            Me.dgv101LMS020F010.FirstDisplayedScrollingRowIndex = selectNo
                        Case Is > Me.dgv101LMS020F010.RowCount
                            '処理無し（何も選択しない）
                    End Select
            End Select

        Catch ex As Exception
            '例外発生時処理
            Throw
        End Try

    End Sub
#Region "ColorSet"
    ''' <summary>
    ''' データグリッドを色コードの選択色に設定
    ''' </summary>
    Private Sub ColorSet()
        '========================
        'ログ出力
        '========================
        log(clsSysMst.logLevel.logDBG, "ColorSet", "データグリッドを色コードの選択色に設定 Start")

        Try
            ' Each row takes its own colour from its R, G and B cells at the Row_NM_COLOR_CD_*
            ' column indexes, and only the first three columns are painted.
            For lngRow As Integer = 0 To Me.dgv101LMS020F010.RowCount - 1
                For lngCol As Integer = 0 To 2
                    Me.dgv101LMS020F010.Rows(lngRow).Cells(lngCol).Style.BackColor = Color.FromArgb(chkcolorCD_NULL(Me.dgv101LMS020F010.Rows(lngRow).Cells(Row_NM_COLOR_CD_R).Value), _
                                                                                                         chkcolorCD_NULL(Me.dgv101LMS020F010.Rows(lngRow).Cells(Row_NM_COLOR_CD_G).Value), _
                                                                                                         chkcolorCD_NULL(Me.dgv101LMS020F010.Rows(lngRow).Cells(Row_NM_COLOR_CD_B).Value))
                    ' Giving the selection background the same RGB keeps a selected row showing
                    ' its colour. Only the selection text changes, to black on the next line.
                    Me.dgv101LMS020F010.Rows(lngRow).Cells(lngCol).Style.SelectionBackColor = Color.FromArgb(chkcolorCD_NULL(Me.dgv101LMS020F010.Rows(lngRow).Cells(Row_NM_COLOR_CD_R).Value), _
                                                                                                                 chkcolorCD_NULL(Me.dgv101LMS020F010.Rows(lngRow).Cells(Row_NM_COLOR_CD_G).Value), _
                                                                                                                 chkcolorCD_NULL(Me.dgv101LMS020F010.Rows(lngRow).Cells(Row_NM_COLOR_CD_B).Value))
                    Me.dgv101LMS020F010.Rows(lngRow).Cells(lngCol).Style.SelectionForeColor = Color.Black

                Next
            Next

        Catch ex As Exception
            '例外発生時処理
            Throw

        End Try

    End Sub
#End Region

    ''' <summary>
    ''' 区分入力形式選択の使用可・不可を設定
    ''' </summary>
    ''' <remarks>
    ''' <para>[Enable_FLG]=0：可
    '''            1：不可</para>    
    ''' </remarks>
    Private Sub setDivTipe_Enable(ByVal Enable_FLG As Integer)
        '========================
        'ログ出力
        '========================
        log(clsSysMst.logLevel.logDBG, "setDivTipe_Enable", "区分入力形式選択の使用可・不可を設定 Start")

        Try
            ' setInput passes 1 after showing a stored record and 0 after clearing the fields.
            Select Case Enable_FLG
                ' For a new entry every division control is editable.
                Case 0
                    Me.cmb102LMS020F010.Enabled = True
                    Me.lbl103LMS020F010.Enabled = True
                    Me.cmb104LMS020F010.Enabled = True
                    Me.lbl105LMS020F010.Enabled = True
                    Me.lbl105LMS020F010.Enabled = True
                    Me.txt011LMS020F010.Enabled = True
                    Me.txt013LMS020F010.Enabled = True
                    Me.txt020LMS020F010.Enabled = True
                    Me.txt022LMS020F010.Enabled = True
                Case 1
                    ' For a shown record both input-type combos and their labels are disabled, so
                    ' the stored type cannot be edited here.
                    Me.cmb102LMS020F010.Enabled = False
                    Me.lbl103LMS020F010.Enabled = False
                    Me.cmb104LMS020F010.Enabled = False
                    Me.lbl105LMS020F010.Enabled = False
                    ' Each division's title and short-name boxes stay editable only if that
                    ' division already has a title. E.g. a record with an empty DIV2TITLE leaves
                    ' txt020 and txt022 disabled.
                    If String.IsNullOrEmpty(Me.txt011LMS020F010.Text) Then
                        Me.txt011LMS020F010.Enabled = False
                        Me.txt013LMS020F010.Enabled = False
                    Else
                        Me.txt011LMS020F010.Enabled = True
                        Me.txt013LMS020F010.Enabled = True
                    End If
                    If String.IsNullOrEmpty(Me.txt020LMS020F010.Text) Then
                        Me.txt020LMS020F010.Enabled = False
                        Me.txt022LMS020F010.Enabled = False
                    Else
                        Me.txt020LMS020F010.Enabled = True
                        Me.txt022LMS020F010.Enabled = True
                    End If
            End Select

        Catch ex As Exception

            Throw

        End Try

    End Sub

    ''' <summary>
    ''' Ｆ７-更新
    ''' </summary>
    ''' <returns>True=正常終了, False=異常終了</returns>
    Public Overrides Function F7KeyProc() As Boolean

        '========================
        'ログ出力
        '========================
        log(clsSysMst.logLevel.logNML, "F7KeyProc", "Ｆ７キー押下 Start")

        'マスタ情報の確認、更新を行う
        Try

            MyBase.F7KeyProc()  '親クラスのコールは必須（外さないで下さい）

            ' The base result is not checked: True is returned whenever no exception escapes
            ' UpdProc.
            UpdProc()

        Catch ex As Exception
            '例外発生時処理
            Throw
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Ｆ５－削除
    ''' </summary>
    ''' <returns>True=正常終了, False=異常終了</returns>
    Public Overrides Function F5KeyProc() As Boolean

        '========================
        'ログ出力
        '========================
        log(clsSysMst.logLevel.logNML, "F5KeyProc", "Ｆ５キー押下 Start")

        'マスタ情報の削除を行う
        Try

            MyBase.F5KeyProc()  '親クラスのコールは必須（外さないで下さい）

            ' As with F7, the base result is ignored and True is returned unless DelProc throws.
            DelProc()

        Catch ex As Exception
            '例外発生時処理
            Throw
        End Try

        Return True

    End Function

    ''' <summary>
    ''' ENTERキー押下時処理
    ''' </summary>
    ''' <returns>True=入力項目から、Falseはその他のコントロールからコールされた</returns>
    Public Overrides Function EnterProc() As Boolean

        '========================
        'ログ出力
        '========================
        log(clsSysMst.logLevel.logNML, "EnterProc", "ＥＮＴＥＲキーによるグリッド入力部反映 Start")

        Try
            ' Only Enter pressed while the grid has focus is handled here; from any other control
            ' the base class takes it.
            If Me.ActiveControl.Name = dgv101LMS020F010.Name Then

                '行が選択されていない場合は親クラスの処理を行う
                If dgv101LMS020F010.CurrentCell Is Nothing OrElse dgv101LMS020F010.CurrentCell.ColumnIndex < 0 OrElse _
                                 dgv101LMS020F010.CurrentCell.RowIndex < 0 Then
                    ' OrElse stops at the first true test, so CurrentCell is never read when it is
                    ' Nothing. A missing cell or a negative index leaves the key to the base
                    ' class.
                    Return MyBase.EnterProc()
                End If

                ' With a real current cell, SelLTM_MNGITEM runs and True is returned without the
                ' base handling.
                SelLTM_MNGITEM()

                Return True
            Else
                Return MyBase.EnterProc()
            End If

        Catch ex As Exception
            '例外発生時処理
            Throw
        End Try
    End Function

End Class

' Moves a management-item master row between the form's grid and its edit controls, and loads the
' table that supplies those rows. SelLTM_MNGITEM reads the grid's current row column by column. It
' matches each column's DataPropertyName to the textbox, combo, checkbox or color label that shows
' it, and records the two division titles in Div1_Nm_tmp and Div2_Nm_tmp. chkNULL and
' chkcolorCD_NULL turn database nulls into an empty string or zero so the controls can take the
' values. getAllMngItem reads every LTM_MNGITEM row ordered by code, and delInput puts the same
' controls back to blank, with every routine logging at debug level and rethrowing any exception
' unchanged.
Imports XCM

Partial Public Class LMS020F010
    Inherits LMS000F010

#Region "画面制御処理"

    ''' <summary>
    ''' DataGridViewからレコードの値を取得し、テキストボックスに表示する。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelLTM_MNGITEM()
        log(clsSysMst.logLevel.logDBG, "SelXTM_MNGITEM", "管理物マスタ表示 Start")

        ' Runs only when the grid has a current cell with valid row and column indexes; with no
        ' selection nothing is changed, so the controls keep whatever they held before. Every
        ' value below is read from CurrentRow, the row of that cell.
        If Not dgv101LMS020F010.CurrentCell Is Nothing AndAlso dgv101LMS020F010.CurrentCell.ColumnIndex >= 0 _
            AndAlso dgv101LMS020F010.CurrentCell.RowIndex >= 0 Then
            Try
                ' The three color parts start at zero and are only filled if the grid has
                ' COLOR_CD_R, COLOR_CD_G and COLOR_CD_B columns, so a missing column contributes 0
                ' to the label color set after the loop.
                Dim colorB, colorG, colorR As Integer
                Dim dcl As DataGridViewColumn
                ' Columns are matched by DataPropertyName rather than by position, so reordering
                ' or hiding grid columns does not change which control receives which value; each
                ' case writes its own control, so the loop order does not matter either.
                For Each dcl In dgv101LMS020F010.Columns
                    Select Case dcl.DataPropertyName
                        Case "MNGITEM_CD"
                            ' Each value passes through chkNULL, so a database null shows as an
                            ' empty field instead of raising an error.
                            txt004LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "MNGITEM_NM"
                            txt006LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                            ' The item name is also written to the color label, so the label shows
                            ' the name on the background built from the RGB columns after the
                            ' loop.
                            lbl094LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "MNGITEM_RNM"
                            txt008LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "DIV1TITLE"
                            txt011LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                            ' The title is copied from the textbox after assignment, so
                            ' Div1_Nm_tmp holds the same text shown for the selected row;
                            ' DIV2TITLE below does the same for Div2_Nm_tmp.
                            Me.Div1_Nm_tmp = txt011LMS020F010.Text
                        Case "DIV1TITLE_RNM"
                            txt013LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "DIV1TEXT_FLG"
                            cmb102LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "DIV2TITLE"
                            txt020LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                            Me.Div2_Nm_tmp = txt020LMS020F010.Text
                        Case "DIV2TITLE_RNM"
                            txt022LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "DIV2TEXT_FLG"
                            cmb104LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "DATE1TITLE"
                            txt033LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "DATE1TITLE_RNM"
                            txt035LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "DATE1NEED_FLG"
                            ' The flag text is converted to a number and compared with zero: "0"
                            ' clears the checkbox and any other number, such as "1" or "-1", sets
                            ' it. DATE2NEED_FLG below follows the same rule.
                            If CDbl(chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)) = 0 Then
                                chk037LMS020F010.Checked = False
                            Else
                                chk037LMS020F010.Checked = True
                            End If
                        Case "DATE2TITLE"
                            txt057LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "DATE2TITLE_RNM"
                            txt059LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "DATE2NEED_FLG"
                            If CDbl(chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)) = 0 Then
                                chk061LMS020F010.Checked = False
                            Else
                                chk061LMS020F010.Checked = True
                            End If
                        Case "BYOREKINONEED_FLG"
                            ' Unlike the date flags, this checkbox is set only when the value is
                            ' exactly -1; "0" and "1" both leave it cleared. DOCTORDSP_FLG below
                            ' uses the same -1 test.
                            If CDbl(chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)) = -1 Then
                                chk110LMS020F010.Checked = True
                            Else
                                chk110LMS020F010.Checked = False
                            End If

                        Case "MNGITEMCMB1TITLE"
                            txt040LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "MNGITEMCMB1TITLE_RNM"
                            txt042LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "MNGITEMCMB2TITLE"
                            txt052LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "MNGITEMCMB2TITLE_RNM"
                            txt054LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)

                        Case "MNGITEMTEXT1TITLE"
                            txt064LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "MNGITEMTEXT1TITLE_RNM"
                            txt066LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "MNGITEMTEXT2TITLE"
                            txt076LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "MNGITEMTEXT2TITLE_RNM"
                            txt078LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "MNGITEMCHK1TITLE"
                            txt045LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        ' This case and the other CHKnTITLE_RNM cases have no body, so those short
                        ' names are matched but not shown in any control.
                        Case "MNGITEMCHK1TITLE_RNM"
                        Case "MNGITEMCHK1TITLE1"
                            txt049LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)

                        Case "MNGITEMCHK2TITLE"
                            txt069LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "MNGITEMCHK2TITLE_RNM"
                        Case "MNGITEMCHK2TITLE1"
                            txt073LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)

                        Case "MNGITEMCHK3TITLE"
                            txt081LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "MNGITEMCHK3TITLE_RNM"
                        Case "MNGITEMCHK3TITLE1"
                            txt085LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)

                        Case "MNGITEMCHK4TITLE"
                            txt088LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "MNGITEMCHK4TITLE_RNM"
                        Case "MNGITEMCHK4TITLE1"
                            txt092LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        ' Color parts go through chkcolorCD_NULL instead of chkNULL because
                        ' FromArgb needs integers; a null part becomes 0.
                        Case "COLOR_CD_R"
                            colorR = chkcolorCD_NULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "COLOR_CD_G"
                            colorG = chkcolorCD_NULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "COLOR_CD_B"
                            colorB = chkcolorCD_NULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)

                        Case "DSPORDER"
                            num096LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "FIXED_CD1"
                            cmb099LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "BYOREKITITLE"
                            txt107LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "BYOREKITITLE_RNM"
                            txt109LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "DOCTORDSP_FLG"
                            If CDbl(chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)) = -1 Then
                                chk112LMS020F010.Checked = True
                            Else
                                chk112LMS020F010.Checked = False
                            End If
                        Case "MNGITEMTEXT3TITLE"
                            txt115LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        Case "MNGITEMTEXT3TITLE_RNM"
                            txt117LMS020F010.Text = _
                                chkNULL(dgv101LMS020F010.Rows(dgv101LMS020F010.CurrentRow.Index).Cells(dcl.Index).Value)
                        ' Any column not listed, including the computed BYOREKI_NO from
                        ' getAllMngItem, is skipped.
                        Case Else
                    End Select
                Next

                ' FromArgb accepts each part from 0 to 255; for example R=255, G=128, B=0 gives
                ' orange, and all-null color columns give black (0,0,0). A stored value outside
                ' that range raises an exception that reaches the caller through the rethrow
                ' below.
                lbl094LMS020F010.BackColor = Color.FromArgb(colorR, colorG, colorB)
                ' Called only after every control has been filled, so it sees the values of the
                ' selected row.
                setDivTipe_Enable(1)
            Catch ex As Exception
                ' The exception is rethrown unchanged, so controls filled before the failing
                ' column keep their new values.
                Throw
            End Try
        End If
    End Sub

    ''' <summary>
    ''' NULL対応
    ''' </summary>
    ''' <param name="pValue">チェックするオブジェクト</param>
    ''' <returns>NULLだった場合""を返す</returns>
    ''' <remarks></remarks>
    Private Function chkNULL(ByVal pValue As Object) As String
        log(clsSysMst.logLevel.logDBG, "chkNULL", "DBNULL対応 START")
        Try
            ' Only DBNull is mapped to an empty string; DBNull.Equals is true only for the DBNull
            ' instance itself.
            If Convert.DBNull.Equals(pValue) Then
                Return ""
            End If
            ' Every other value is turned into text with ToString; for example, the integer 12
            ' becomes "12".
            Return pValue.ToString()
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 色コードNULL対応
    ''' </summary>
    ''' <param name="pValue">チェックするオブジェクト</param>
    ''' <returns>NULLだった場合0を返す</returns>
    ''' <remarks></remarks>
    Private Function chkcolorCD_NULL(ByVal pValue As Object) As Integer
        log(clsSysMst.logLevel.logDBG, "chkcolorCD_NULL", "色コードNULL対応 START")
        Try
            ' A DBNull color part counts as 0.
            If Convert.DBNull.Equals(pValue) Then
                Return Int32.Parse("0")
            End If
            ' Other values go through CStr and then Int32.Parse, so "128" gives 128. Text that is
            ' not a whole number, such as "12.5" or an empty string, raises FormatException to the
            ' caller.
            Return Int32.Parse(CStr(pValue))
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 管理物コンボ選択時のデータ検索
    ''' </summary>
    ''' <returns>DataTable</returns>
    ''' <remarks>当機能で使用している条件で、LTM_MNGITEMテーブルの値をすべて返す。</remarks>
    Private Function getAllMngItem() As DataTable
        log(clsSysMst.logLevel.logDBG, "getAllMngItem", "管理物一覧 Start")
        ' Created outside the Using block so it outlives the disposed database object and can be
        ' returned.
        Dim dt As New DataTable
        Try
            ' The Using block disposes the database object even when the query fails and the
            ' exception is rethrown.
            Using db As New XCM.clsDB(clsSysMst.ctlConfigData, False)
                ' Besides the stored columns, BYOREKI_NO is computed in the query: '必須' when
                ' BYOREKINONEED_FLG is '1', otherwise '不可' when BYOREKITITLE is null, otherwise
                ' '使用'. Because the WHEN branches are tried in order, a flag of '1' wins even if
                ' the title is null. The selected names are the strings SelLTM_MNGITEM matches on,
                ' so renaming a column here needs the matching Case changed too.
                Dim s As String = " SELECT" & _
                                  " MNGITEM_CD,MNGITEM_NM,MNGITEM_RNM, DIV1TITLE,DIV1TITLE_RNM,DIV1TEXT_FLG, DIV2TITLE,DIV2TITLE_RNM,DIV2TEXT_FLG, DATE1TITLE,DATE1TITLE_RNM,DATE1NEED_FLG, DATE2TITLE,DATE2TITLE_RNM,DATE2NEED_FLG, BYOREKINONEED_FLG, CASE WHEN BYOREKINONEED_FLG = '1' THEN '必須' WHEN BYOREKITITLE IS NULL THEN '不可' ELSE '使用' END AS BYOREKI_NO, MNGITEMCMB1TITLE,MNGITEMCMB1TITLE_RNM, MNGITEMCMB2TITLE,MNGITEMCMB2TITLE_RNM, MNGITEMTEXT1TITLE,MNGITEMTEXT1TITLE_RNM, MNGITEMTEXT2TITLE,MNGITEMTEXT2TITLE_RNM, MNGITEMCHK1TITLE,MNGITEMCHK1TITLE_RNM,MNGITEMCHK1TITLE1, MNGITEMCHK2TITLE,MNGITEMCHK2TITLE_RNM,MNGITEMCHK2TITLE1, MNGITEMCHK3TITLE,MNGITEMCHK3TITLE_RNM,MNGITEMCHK3TITLE1, MNGITEMCHK4TITLE,MNGITEMCHK4TITLE_RNM,MNGITEMCHK4TITLE1, COLOR_CD_R,COLOR_CD_G,COLOR_CD_B, " & _
                                  " DSPORDER,FIXED_CD1, " & _
                                  " BYOREKITITLE,BYOREKITITLE_RNM,DOCTORDSP_FLG,MNGITEMTEXT3TITLE,MNGITEMTEXT3TITLE_RNM" & _
                                  " FROM" & _
                                  " LTM_MNGITEM" & _
                                  " ORDER BY" & _
                                  " MNGITEM_CD ASC"
                ' The SQL is fixed text with no user input and no WHERE clause, so every row of
                ' the table is returned.
                db.setSQLDa(s, False)
                '上記SQL実行後、説明項目にデータを設定する
                db.execQueryDa(dt)
            End Using
        Catch ex As Exception
            Throw
        End Try
        ' Because dt is created before the query, the caller gets a DataTable object rather than
        ' Nothing, even when the table has no rows.
        Return dt
    End Function

    ''' <summary>
    ''' 入力項目をクリアする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub delInput()
        log(clsSysMst.logLevel.logDBG, "delInput", "各入力項目クリア処理 Start")

        Try
            ' Clears the same controls SelLTM_MNGITEM fills; assigning Nothing to a textbox's Text
            ' leaves an empty string. Div1_Nm_tmp and Div2_Nm_tmp are not touched here.
            txt004LMS020F010.Text = Nothing                                ' 管理物コード
            txt006LMS020F010.Text = Nothing                               ' 管理物名称
            txt008LMS020F010.Text = Nothing                            ' 管理物略称
            txt011LMS020F010.Text = Nothing                          ' 大分類１
            txt013LMS020F010.Text = Nothing                              ' 大分類略称１
            cmb102LMS020F010.Text = Nothing                    ' 大分類区分
            txt020LMS020F010.Text = Nothing                         ' 大分類名２
            txt022LMS020F010.Text = Nothing                             ' 大分類略称２
            cmb104LMS020F010.Text = Nothing                   ' 大分類区分
            txt033LMS020F010.Text = Nothing                         ' 日付タイトル１
            txt035LMS020F010.Text = Nothing                             ' 日付タイトル略称１
            chk037LMS020F010.Checked = False                       ' 日付１有無
            txt057LMS020F010.Text = Nothing                         ' 日付２
            txt059LMS020F010.Text = Nothing                             ' 日付タイトル略称２
            chk061LMS020F010.Checked = False                       ' 日付２有無
            chk110LMS020F010.Checked = False                       ' 病歴入力不要FLG
            txt040LMS020F010.Text = Nothing                  ' コンボタイトル
            txt042LMS020F010.Text = Nothing                      ' コンボタイトル略称
            txt052LMS020F010.Text = Nothing                  ' コンボタイトル２
            txt054LMS020F010.Text = Nothing                      ' コンボタイトル略称２
            txt064LMS020F010.Text = Nothing                 ' テキストタイトル１
            txt066LMS020F010.Text = Nothing                     ' テキストタイトル略称１
            txt076LMS020F010.Text = Nothing                 ' テキストタイトル２
            txt078LMS020F010.Text = Nothing                     ' テキストタイトル略称２
            txt045LMS020F010.Text = Nothing                   ' チェックタイトルターン１
            txt049LMS020F010.Text = Nothing                     ' チェックタイトル１
            txt069LMS020F010.Text = Nothing                   ' チェックタイトルターン２
            txt073LMS020F010.Text = Nothing                     ' チェックタイトル２
            txt081LMS020F010.Text = Nothing                   ' チェックタイトルターン３
            txt085LMS020F010.Text = Nothing                     ' チェックタイトル３
            txt088LMS020F010.Text = Nothing                   ' チェックタイトルターン４
            txt092LMS020F010.Text = Nothing                     ' チェックタイトル４
            lbl094LMS020F010.Text = Nothing                             ' 分類色
            ' The label's background goes back to the system control color, undoing the RGB color
            ' set by SelLTM_MNGITEM.
            lbl094LMS020F010.BackColor = SystemColors.Control              ' 分類色
            num096LMS020F010.Text = Nothing                    ' 表示順番
            cmb099LMS020F010.Text = Nothing                     ' 汎用固定コード
            txt107LMS020F010.Text = Nothing              ' 病歴入力タイトル
            txt109LMS020F010.Text = Nothing                  ' 病歴入力タイトル略称
            chk112LMS020F010.Checked = False               ' 病歴入力表示FLG
            txt115LMS020F010.Text = Nothing          ' テキストタイトル３
            txt117LMS020F010.Text = Nothing              ' テキストタイトル略称３

        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region
End Class

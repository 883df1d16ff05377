' Translates stored codes into display names for the form's management item fields, with one
' resolver for each kind of field. Each resolver takes a mode flag. The grid mode turns a stored
' value into its name using tables the form already holds, such as m_dtMngItem, m_dtDiv1 or
' m_dtLendCmb. The column-spread mode turns a definition code into a name from clsConst tables,
' mostly prefixed with CST_DISPNM_IMP. Resolvers that take an item code first need a row for it in
' m_dtMngItem with a nonempty title, so those tables must be loaded before any call; resolvers
' return Nothing when a gate fails or nothing matches. The file also routes the F7 and F5 keys to
' the base handlers and then to UpdProc and DelProc.
Imports XCM.clsConst

Partial Public Class LMS110F010
    Inherits LMS000F010

    'マスタデータテーブル


    ''' <summary>
    ''' 区分１の表示名称を取得する
    ''' </summary>
    ''' <param name="mngitemCd">管理項目コード</param>
    ''' <param name="flg">文字列取得フラグ</param>
    ''' <param name="val">コード値</param>
    ''' <returns>文字列</returns>
    ''' <remarks></remarks>
    Private Function getDispNm_Div1(ByVal mngitemCd As String, ByVal flg As String, ByVal val As String) As String
        ' Resolves the text for division 1 of an item. It needs a row for mngitemCd in m_dtMngItem
        ' with a nonempty DIV1TITLE. The flg argument picks the grid path (written as literal 0)
        ' or the column-spread path. Within each path, the row's DIV1TEXT_FLG decides how val is
        ' read.
        Dim strWhere As String
        Dim dr() As DataRow
        Dim dtMngDef As DataTable


        ' The debug entry is written on every call, before any lookup, so it appears even when the
        ' method returns Nothing.
        log(clsSysMst.logLevel.logDBG, "getDispNm_Div1", "区分１の表示名称を取得する START")

        Try
            '管理項目マスタから区分タイトルを取得
            strWhere = "MNGITEM_CD='" & cliCom.getDtItmValue(mngitemCd) & "'"
            ' Only the first matching row is used, so if m_dtMngItem holds duplicate MNGITEM_CD
            ' rows, whichever comes first decides the result.
            dr = m_dtMngItem.Select(strWhere)
            If dr.Length > 0 Then

                Dim wstr As String
                '区分タイトルが空の場合はヌルを返す
                wstr = dr(0).Item("DIV1TITLE").ToString
                ' An empty title means the item does not use division 1, so Nothing is returned
                ' whatever val holds. ToString on a DBNull field gives an empty string, so a null
                ' title takes this path too.
                If wstr = "" Then
                    Return Nothing
                End If

                ' flg is a String matched against numeric case values, so VB converts it for the
                ' comparison and "0" matches Case 0. A non-numeric flg raises a conversion error,
                ' which the outer Catch rethrows.
                Select Case flg
                    Case 0
                        Select Case dr(0).Item("DIV1TEXT_FLG").ToString
                            ' For a text-type division, val is a division code. The filter needs
                            ' both the item code and DIV1_CD, so a code defined only under another
                            ' item does not match.
                            Case Enum_MngItemDiv1.TextVal
                                '該当データテーブル取得
                                dr = m_dtDiv1.Select("MNGITEM_CD='" & cliCom.getDtItmValue(mngitemCd) & "'" & _
                                                     " AND DIV1_CD='" & cliCom.getDtItmValue(val) & "'")
                                ' When the code is missing from m_dtDiv1, the Select Case ends
                                ' without a return and the method falls through to Return Nothing.
                                If dr.Length > 0 Then
                                    Return dr(0).Item("DIV1_RNM").ToString
                                End If
                            Case Enum_MngItemDiv1.Amount
                                Return val
                            Case Enum_MngItemDiv1.Check
                                ' A check-type value of "0" is shown as the caption of
                                ' rdo141LMS110F010, so the grid label follows that control's text.
                                ' Example: val "0" gives the caption, while val "1" returns "1"
                                ' unchanged.
                                If val = "0" Then
                                    Return rdo141LMS110F010.Text
                                Else
                                    Return val
                                End If
                        End Select
                    ' Column-spread path: val is a definition code rather than a stored value, and
                    ' found names are prefixed with CST_DISPNM_IMP.
                    Case Enum_ColSpreadCate.ColSpreadCate
                        dtMngDef = Nothing
                        ' The inner Try exists for its Finally, which disposes the definition
                        ' table fetched in whichever branch ran.
                        Try
                            ' Select Case takes the first case that matches in order, so the
                            ' TextVal case is tested before the literal flag values 1 and 2.
                            Select Case dr(0).Item("DIV1TEXT_FLG").ToString
                                Case Enum_MngItemDiv1.TextVal
                                    'マスタから取得
                                    dtMngDef = clsConst.getMngDefMstGetFrom(Enum_MngDefMstGetFrom.FromMngitemcmb)
                                    dr = dtMngDef.Select("MNGITEMCMB_CD='" & cliCom.getDtItmValue(val) & "'")
                                    If dr.Length > 0 Then
                                        Return CST_DISPNM_IMP & dr(0).Item("MNGITEMCMB_NM").ToString
                                    End If
                                    ' Reached only when the first combo table had no row for val.
                                    dtMngDef = clsConst.getMngDefMstGetFrom(Enum_MngDefMstGetFrom.FromMngitemcmb2)
                                    dr = dtMngDef.Select("MNGITEMCMB_CD='" & cliCom.getDtItmValue(val) & "'")
                                    If dr.Length > 0 Then
                                        Return CST_DISPNM_IMP & dr(0).Item("MNGITEMCMB_NM").ToString
                                    End If
                                Case 1
                                    ' Flag value 1 maps to a fixed label whatever val holds. It is
                                    ' the same label getDispNm_Byoreki returns in column-spread
                                    ' mode.
                                    Return "(連携)病歴番号"
                                Case 2
                                    '処方日取得
                                    dtMngDef = clsConst.getMngDefDate(clsConst.Enum_MngDefPreCd.PreYMD)
                                    dr = dtMngDef.Select("DATE_CD='" & cliCom.getDtItmValue(val) & "'")
                                    If dr.Length > 0 Then
                                        Return CST_DISPNM_IMP & dr(0).Item("DATE_NM").ToString
                                    End If
                                    dtMngDef = clsConst.getMngDefDate(clsConst.Enum_MngDefPreCd.PrePeriod)
                                    dr = dtMngDef.Select("DATE_CD='" & cliCom.getDtItmValue(val) & "'")
                                    If dr.Length > 0 Then
                                        Return CST_DISPNM_IMP & dr(0).Item("DATE_NM").ToString
                                    End If
                                ' Any other DIV1TEXT_FLG produces no text here and reaches the
                                ' final Return Nothing.
                                Case Else

                            End Select
                        Catch ex As Exception
                            Throw
                        Finally
                            ' Runs on every exit from the inner Try, including the Return
                            ' statements inside it. It disposes whichever definition table
                            ' dtMngDef held last.
                            If dtMngDef IsNot Nothing Then
                                dtMngDef.Dispose()
                            End If
                            dtMngDef = Nothing
                        End Try

                    ' Any flg other than the two handled modes yields Nothing.
                    Case Else

                End Select
            End If

            ' Common fallback for a missing item row, an unmatched code or an unhandled flag.
            Return Nothing
        Catch ex As Exception
            ' Exceptions are rethrown unchanged with their stack trace; the method does no
            ' recovery of its own.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 区分２の表示名称を取得する
    ''' </summary>
    ''' <param name="mngitemCd">管理項目コード</param>
    ''' <param name="flg">文字列取得フラグ</param>
    ''' <param name="val">コード値</param>
    ''' <returns>文字列</returns>
    ''' <remarks></remarks>
    Private Function getDispNm_Div2(ByVal mngitemCd As String, ByVal flg As String, ByVal val As String) As String
        ' Same structure as getDispNm_Div1, keyed on DIV2TITLE, DIV2TEXT_FLG, m_dtDiv2 and
        ' rdo142LMS110F010. Its grid case names Enum_ColSpreadCate.GridCate instead of a literal,
        ' so changes to the lookup rules usually need making in both methods.
        Dim strWhere As String
        Dim dr() As DataRow
        Dim dtMngDef As DataTable


        log(clsSysMst.logLevel.logDBG, "getDispNm_Div2", "区分２の表示名称を取得する START")

        Try
            '管理項目マスタから区分タイトルを取得
            strWhere = "MNGITEM_CD='" & cliCom.getDtItmValue(mngitemCd) & "'"
            dr = m_dtMngItem.Select(strWhere)
            If dr.Length > 0 Then

                Dim wstr As String
                '区分タイトルが空の場合はヌルを返す
                wstr = dr(0).Item("DIV2TITLE").ToString
                ' An empty or null DIV2TITLE means the item has no division 2, so nothing is
                ' shown.
                If wstr = "" Then
                    Return Nothing
                End If

                Select Case flg
                    Case Enum_ColSpreadCate.GridCate
                        Select Case dr(0).Item("DIV2TEXT_FLG").ToString
                            ' The filter keys on both MNGITEM_CD and DIV2_CD, and the short name
                            ' DIV2_RNM of the first match is returned.
                            Case Enum_MngItemDiv2.TextVal
                                '該当データテーブル取得
                                dr = m_dtDiv2.Select("MNGITEM_CD='" & cliCom.getDtItmValue(mngitemCd) & "'" & _
                                                     " AND DIV2_CD='" & cliCom.getDtItmValue(val) & "'")
                                If dr.Length > 0 Then
                                    Return dr(0).Item("DIV2_RNM").ToString
                                End If
                            Case Enum_MngItemDiv2.Amount    'それ以外の場合は、取得した文字をそのまま返す
                                Return val
                            Case Enum_MngItemDiv2.Check
                                ' Example: val "0" gives the caption of rdo142LMS110F010, and any
                                ' other string comes back as given.
                                If val = "0" Then
                                    Return rdo142LMS110F010.Text
                                Else
                                    Return val
                                End If
                        End Select
                    Case Enum_ColSpreadCate.ColSpreadCate
                        dtMngDef = Nothing
                        Try
                            Select Case dr(0).Item("DIV2TEXT_FLG").ToString
                                ' The search order matches division 1: first the FromMngitemcmb
                                ' table, then FromMngitemcmb2, then the fixed label for flag 1 and
                                ' the date tables for flag 2.
                                Case Enum_MngItemDiv2.TextVal
                                    'マスタから取得
                                    dtMngDef = clsConst.getMngDefMstGetFrom(Enum_MngDefMstGetFrom.FromMngitemcmb)
                                    dr = dtMngDef.Select("MNGITEMCMB_CD='" & cliCom.getDtItmValue(val) & "'")
                                    If dr.Length > 0 Then
                                        Return CST_DISPNM_IMP & dr(0).Item("MNGITEMCMB_NM").ToString
                                    End If
                                    dtMngDef = clsConst.getMngDefMstGetFrom(Enum_MngDefMstGetFrom.FromMngitemcmb2)
                                    dr = dtMngDef.Select("MNGITEMCMB_CD='" & cliCom.getDtItmValue(val) & "'")
                                    If dr.Length > 0 Then
                                        Return CST_DISPNM_IMP & dr(0).Item("MNGITEMCMB_NM").ToString
                                    End If
                                Case 1
                                    Return "(連携)病歴番号"
                                Case 2
                                    '処方日取得
                                    dtMngDef = clsConst.getMngDefDate(clsConst.Enum_MngDefPreCd.PreYMD)
                                    dr = dtMngDef.Select("DATE_CD='" & cliCom.getDtItmValue(val) & "'")
                                    If dr.Length > 0 Then
                                        Return CST_DISPNM_IMP & dr(0).Item("DATE_NM").ToString
                                    End If
                                    dtMngDef = clsConst.getMngDefDate(clsConst.Enum_MngDefPreCd.PrePeriod)
                                    dr = dtMngDef.Select("DATE_CD='" & cliCom.getDtItmValue(val) & "'")
                                    If dr.Length > 0 Then
                                        Return CST_DISPNM_IMP & dr(0).Item("DATE_NM").ToString
                                    End If
                                Case Else

                            End Select
                        Catch ex As Exception
                            Throw
                        Finally
                            ' Disposes the last fetched definition table on every exit path,
                            ' including returns from inside the inner Try.
                            If dtMngDef IsNot Nothing Then
                                dtMngDef.Dispose()
                            End If
                            dtMngDef = Nothing
                        End Try

                    Case Else

                End Select
            End If

            Return Nothing
        Catch ex As Exception
            Throw
        End Try
    End Function


    ''' <summary>
    ''' 病歴番号の表示名称を取得する
    ''' </summary>
    ''' <param name="mngitemCd">管理項目コード</param>
    ''' <param name="flg">文字列取得フラグ</param>
    ''' <param name="val">コード値</param>
    ''' <returns>文字列</returns>
    ''' <remarks></remarks>
    Private Function getDispNm_Byoreki(ByVal mngitemCd As String, ByVal flg As String, ByVal val As String) As String
        ' Resolves the text for the medical record number field. Master data is read only for the
        ' BYOREKITITLE gate. Past that gate, the grid mode returns val unchanged and the
        ' column-spread mode returns a fixed label.
        Dim strWhere As String
        Dim dr() As DataRow


        log(clsSysMst.logLevel.logDBG, "getDispNm_Byoreki", "病歴番号の表示名称を取得する START")

        Try
            '管理項目マスタから病歴番号タイトルを取得
            strWhere = "MNGITEM_CD='" & cliCom.getDtItmValue(mngitemCd) & "'"
            dr = m_dtMngItem.Select(strWhere)
            If dr.Length > 0 Then
                '病歴番号タイトルが空の場合はヌルを返す
                If dr(0).Item("BYOREKITITLE").ToString = "" Then
                    ' An empty title means the item does not carry this number, so nothing is
                    ' shown.
                    Return Nothing
                End If

                Select Case flg
                    Case Enum_ColSpreadCate.GridCate    'グリッドフラグの場合は取得した文字をそのまま返す
                        Return val
                    Case Enum_ColSpreadCate.ColSpreadCate   'カラムスプレッドフラグの場合は定数を返す
                        Return "(連携)病歴番号"
                    Case Else

                End Select
            End If

            ' Reached when mngitemCd has no row or flg matches neither mode.
            Return Nothing
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 日付１の表示名称を取得する
    ''' </summary>
    ''' <param name="mngitemCd">管理項目コード</param>
    ''' <param name="flg">文字列取得フラグ</param>
    ''' <param name="val">コード値</param>
    ''' <returns>文字列</returns>
    ''' <remarks>処方日の場合は、内部コードを表示名称に変換</remarks>
    Private Function getDispNm_Date1(ByVal mngitemCd As String, ByVal flg As String, ByVal val As String) As String
        ' Resolves the text for date 1 of an item, gated on DATE1TITLE. The grid mode passes val
        ' through, except that "0" is replaced by a radio button caption. The column-spread mode
        ' turns a date definition code into a prefixed name.
        Dim strWhere As String
        Dim dr() As DataRow
        Dim dtMngDef As DataTable
        Dim dtPreMngDef As DataTable


        log(clsSysMst.logLevel.logDBG, "getDispNm_Date1", "日付１の表示名称を取得する START")

        Try
            '管理項目マスタから日付１タイトルを取得
            strWhere = "MNGITEM_CD='" & cliCom.getDtItmValue(mngitemCd) & "'"
            dr = m_dtMngItem.Select(strWhere)
            If dr.Length > 0 Then
                '日付１タイトルが空の場合はヌルを返す
                If dr(0).Item("DATE1TITLE").ToString = "" Then
                    Return Nothing
                End If

                Select Case flg
                    Case Enum_ColSpreadCate.GridCate
                        ' Example: val "0" gives the caption of rdo054LMS110F010, while any other
                        ' string is returned exactly as stored.
                        If val = "0" Then
                            Return rdo054LMS110F010.Text
                        Else
                            Return val
                        End If
                    Case Enum_ColSpreadCate.ColSpreadCate
                        '処方日を表示名称に変換するために取得
                        dtMngDef = clsConst.getMngDefDate(clsConst.Enum_MngDefPreCd.PreYMD)
                        dr = dtMngDef.Select("DATE_CD='" & cliCom.getDtItmValue(val) & "'")
                        If dr.Length > 0 Then
                            Return CST_DISPNM_IMP & dr(0).Item("DATE_NM").ToString
                        End If
                        ' Reached only when the PreYMD table had no row for val. The tables
                        ' fetched here are not disposed, unlike those in the division resolvers.
                        dtPreMngDef = clsConst.getMngDefDate(clsConst.Enum_MngDefPreCd.PrePeriod)
                        dr = dtPreMngDef.Select("DATE_CD='" & cliCom.getDtItmValue(val) & "'")
                        If dr.Length > 0 Then
                            Return CST_DISPNM_IMP & dr(0).Item("DATE_NM").ToString
                        End If
                    Case Else

                End Select
            End If

            Return Nothing
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 日付２の表示名称を取得する
    ''' </summary>
    ''' <param name="mngitemCd">管理項目コード</param>
    ''' <param name="flg">文字列取得フラグ</param>
    ''' <param name="val">コード値</param>
    ''' <returns>文字列</returns>
    ''' <remarks>処方日の場合は、内部コードを表示名称に変換</remarks>
    Private Function getDispNm_Date2(ByVal mngitemCd As String, ByVal flg As String, ByVal val As String) As String
        ' Same logic as getDispNm_Date1, gated on DATE2TITLE, with rdo063LMS110F010 supplying the
        ' caption for "0".
        Dim strWhere As String
        Dim dr() As DataRow
        Dim dtMngDef As DataTable
        Dim dtPreMngDef As DataTable


        log(clsSysMst.logLevel.logDBG, "getDispNm_Date2", "日付２の表示名称を取得する START")

        Try
            '管理項目マスタから日付２タイトルを取得
            strWhere = "MNGITEM_CD='" & cliCom.getDtItmValue(mngitemCd) & "'"
            dr = m_dtMngItem.Select(strWhere)
            If dr.Length > 0 Then
                '日付２タイトルが空の場合はヌルを返す
                If dr(0).Item("DATE2TITLE").ToString = "" Then
                    Return Nothing
                End If
                Select Case flg
                    Case Enum_ColSpreadCate.GridCate
                        If val = "0" Then
                            ' Example: val "0" gives the caption of rdo063LMS110F010, while other
                            ' values pass through unchanged.
                            Return rdo063LMS110F010.Text
                        Else
                            Return val
                        End If
                    Case Enum_ColSpreadCate.ColSpreadCate
                        '処方日を表示名称に変換するために取得
                        dtMngDef = clsConst.getMngDefDate(clsConst.Enum_MngDefPreCd.PreYMD)
                        dr = dtMngDef.Select("DATE_CD='" & cliCom.getDtItmValue(val) & "'")
                        If dr.Length > 0 Then
                            Return CST_DISPNM_IMP & dr(0).Item("DATE_NM").ToString
                        End If
                        dtPreMngDef = clsConst.getMngDefDate(clsConst.Enum_MngDefPreCd.PrePeriod)
                        dr = dtPreMngDef.Select("DATE_CD='" & cliCom.getDtItmValue(val) & "'")
                        If dr.Length > 0 Then
                            Return CST_DISPNM_IMP & dr(0).Item("DATE_NM").ToString
                        End If
                    Case Else

                End Select
            End If

            Return Nothing
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' コンボ１の表示名称を取得する
    ''' </summary>
    ''' <param name="mngitemCd">管理項目コード</param>
    ''' <param name="flg">文字列取得フラグ</param>
    ''' <param name="val">コード値</param>
    ''' <returns>文字列</returns>
    ''' <remarks>コンボ区分が貸出コンボの場合は内部コードを表示名称に変換</remarks>
    Private Function getDispNm_Cmb1(ByVal mngitemCd As String, ByVal flg As String, ByVal val As String) As String
        ' Resolves the text for combo 1 of an item, gated on MNGITEMCMB1TITLE. The grid mode reads
        ' val as a lend combo code and returns its short name from m_dtLendCmb. The column-spread
        ' mode searches the two combo definition tables in order.
        Dim strWhere As String
        Dim dr() As DataRow
        Dim dtMngDef As DataTable


        log(clsSysMst.logLevel.logDBG, "getDispNm_Cmb1", "コンボ１の表示名称を取得する START")

        Try
            '管理項目マスタからコンボタイトルを取得
            strWhere = "MNGITEM_CD='" & cliCom.getDtItmValue(mngitemCd) & "'"
            dr = m_dtMngItem.Select(strWhere)
            If dr.Length > 0 Then
                'コンボタイトルが空の場合はヌルを返す
                If dr(0).Item("MNGITEMCMB1TITLE").ToString = "" Then
                    Return Nothing
                End If

                Select Case flg
                    ' The filter needs the item code, the division Enum_LendCmbDiv.Cmb1 and
                    ' CMB_CD. This lets one m_dtLendCmb table hold entries for both combos, kept
                    ' apart by DIV_CD.
                    Case Enum_ColSpreadCate.GridCate
                        '貸出コンボ区分を取得し、貸出コンボ項目名称を返す
                        dr = m_dtLendCmb.Select("MNGITEM_CD='" & cliCom.getDtItmValue(mngitemCd) & "'" & _
                                                " AND DIV_CD='" & cliCom.getDtItmValue(Enum_LendCmbDiv.Cmb1) & "'" & _
                                                " AND CMB_CD='" & cliCom.getDtItmValue(val) & "'")
                        ' When no lend combo row matches, the method falls through to Nothing.
                        If dr.Length > 0 Then
                            Return dr(0).Item("CMBCNT_RNM").ToString
                        End If
                    Case Enum_ColSpreadCate.ColSpreadCate
                        dtMngDef = Nothing
                        'マスタから取得
                        '①主治医が含まれる → 選択した主治医コードから名称を返す
                        dtMngDef = clsConst.getMngDefMstGetFrom(Enum_MngDefMstGetFrom.FromMngitemcmb)
                        ' A hit in the first table returns at once, so the second table is
                        ' consulted only for codes absent from the first.
                        dr = dtMngDef.Select("MNGITEMCMB_CD='" & cliCom.getDtItmValue(val) & "'")
                        If dr.Length > 0 Then
                            Return CST_DISPNM_IMP & dr(0).Item("MNGITEMCMB_NM").ToString
                        End If
                        '②指定項目（主治医を除く）が含まれる → 選択したコンボコードに該当する名称を返す
                        dtMngDef = clsConst.getMngDefMstGetFrom(Enum_MngDefMstGetFrom.FromMngitemcmb2)
                        dr = dtMngDef.Select("MNGITEMCMB_CD='" & cliCom.getDtItmValue(val) & "'")
                        If dr.Length > 0 Then
                            Return CST_DISPNM_IMP & dr(0).Item("MNGITEMCMB_NM").ToString
                        End If
                    Case Else

                End Select
            End If

            ' Reached when the item row is missing, the title is empty, neither table knows val,
            ' or flg is unhandled.
            Return Nothing
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' コンボ２の表示名称を取得する
    ''' </summary>
    ''' <param name="mngitemCd">管理項目コード</param>
    ''' <param name="flg">文字列取得フラグ</param>
    ''' <param name="val">コード値</param>
    ''' <returns>文字列</returns>
    ''' <remarks>コンボ区分が貸出コンボの場合は内部コードを表示名称に変換</remarks>
    Private Function getDispNm_Cmb2(ByVal mngitemCd As String, ByVal flg As String, ByVal val As String) As String
        ' Same as getDispNm_Cmb1 except for the MNGITEMCMB2TITLE gate and the Enum_LendCmbDiv.Cmb2
        ' division in the lend combo filter.
        Dim strWhere As String
        Dim dr() As DataRow
        Dim dtMngDef As DataTable


        log(clsSysMst.logLevel.logDBG, "getDispNm_Cmb2", "コンボ２の表示名称を取得する START")

        Try
            '管理項目マスタからコンボタイトルを取得
            strWhere = "MNGITEM_CD='" & cliCom.getDtItmValue(mngitemCd) & "'"
            dr = m_dtMngItem.Select(strWhere)
            If dr.Length > 0 Then
                'コンボタイトルが空の場合はヌルを返す
                If dr(0).Item("MNGITEMCMB2TITLE").ToString = "" Then
                    Return Nothing
                End If

                Select Case flg
                    Case Enum_ColSpreadCate.GridCate
                        '貸出コンボ区分を取得し、貸出コンボ項目名称を返す
                        dr = m_dtLendCmb.Select("MNGITEM_CD='" & cliCom.getDtItmValue(mngitemCd) & "'" & _
                                                " AND DIV_CD='" & cliCom.getDtItmValue(Enum_LendCmbDiv.Cmb2) & "'" & _
                                                " AND CMB_CD='" & cliCom.getDtItmValue(val) & "'")
                        ' No matching combo 2 row gives Nothing rather than the raw code.
                        If dr.Length > 0 Then
                            Return dr(0).Item("CMBCNT_RNM").ToString
                        End If
                    Case Enum_ColSpreadCate.ColSpreadCate
                        dtMngDef = Nothing
                        'マスタから取得
                        '①主治医が含まれる → 選択した主治医コードから名称を返す
                        dtMngDef = clsConst.getMngDefMstGetFrom(Enum_MngDefMstGetFrom.FromMngitemcmb)
                        dr = dtMngDef.Select("MNGITEMCMB_CD='" & cliCom.getDtItmValue(val) & "'")
                        If dr.Length > 0 Then
                            Return CST_DISPNM_IMP & dr(0).Item("MNGITEMCMB_NM").ToString
                        End If
                        '②指定項目（主治医を除く）が含まれる → 選択したコンボコードに該当する名称を返す
                        dtMngDef = clsConst.getMngDefMstGetFrom(Enum_MngDefMstGetFrom.FromMngitemcmb2)
                        dr = dtMngDef.Select("MNGITEMCMB_CD='" & cliCom.getDtItmValue(val) & "'")
                        If dr.Length > 0 Then
                            Return CST_DISPNM_IMP & dr(0).Item("MNGITEMCMB_NM").ToString
                        End If
                    Case Else

                End Select
            End If

            Return Nothing
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 医師の表示名称を取得する
    ''' </summary>
    ''' <param name="mngitemCd">管理項目コード</param>
    ''' <param name="flg">文字列取得フラグ</param>
    ''' <param name="val">コード値</param>
    ''' <returns>文字列</returns>
    ''' <remarks></remarks>
    Private Function getDispNm_Doctor(ByVal mngitemCd As String, ByVal flg As String, ByVal val As String) As String
        ' Resolves the doctor field, gated on DOCTORDSP_FLG being anything other than -1. The grid
        ' mode maps a staff code to STAFF_NM. The column-spread mode returns a prefixed fixed
        ' caption.
        Dim strWhere As String
        Dim dr() As DataRow


        log(clsSysMst.logLevel.logDBG, "getDispNm_Doctor", "医師の表示名称を取得する START")

        Try
            '管理項目マスタから医師表示フラグを取得
            strWhere = "MNGITEM_CD='" & cliCom.getDtItmValue(mngitemCd) & "'"
            dr = m_dtMngItem.Select(strWhere)
            If dr.Length > 0 Then
                '医師表示フラグが-1の場合はヌルを返す
                If CDbl(dr(0).Item("DOCTORDSP_FLG").ToString) = -1 Then
                    Return Nothing
                End If

                Select Case flg
                    Case Enum_ColSpreadCate.GridCate
                        ' The staff lookup does not use mngitemCd, so all items share the same
                        ' doctor list.
                        dr = m_dtDoctor.Select("STAFF_CD='" & cliCom.getDtItmValue(val) & "'")
                        If dr.Length > 0 Then
                            Return dr(0).Item("STAFF_NM").ToString
                        End If
                    Case Enum_ColSpreadCate.ColSpreadCate
                        ' val is ignored here; the caption of rdo091LMS110F010 with the prefix is
                        ' returned for every code.
                        Return CST_DISPNM_IMP & rdo091LMS110F010.Text
                    Case Else

                End Select
            End If

            Return Nothing
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 初回受領日の表示名称を取得する
    ''' </summary>
    ''' <param name="flg">文字列取得フラグ</param>
    ''' <param name="val">コード値</param>
    ''' <returns>文字列</returns>
    ''' <remarks></remarks>
    Private Function getDispNm_FirstReceiving(ByVal flg As String, ByVal val As String) As String
        ' Resolves the first receiving date with no item code and no title gate, so it always
        ' attempts a lookup. The grid mode reads val against the today-date definition table. The
        ' column-spread mode uses the PreYMD table and then the PrePeriod table.
        Dim dr() As DataRow
        Dim dtMngDef As DataTable
        Dim dtPreMngDef As DataTable


        log(clsSysMst.logLevel.logDBG, "getDispNm_FirstReceiving", "初回受領日の表示名称を取得する START")

        Try

            Select Case flg
                Case Enum_ColSpreadCate.GridCate
                    '本日を表示名称に変換するために取得
                    dtMngDef = clsConst.getMngDefToday(False)
                    dr = dtMngDef.Select("DATE_CD='" & cliCom.getDtItmValue(val) & "'")
                    If dr.Length > 0 Then
                        Return dr(0).Item("DATE_NM").ToString
                    End If
                Case Enum_ColSpreadCate.ColSpreadCate
                    '処方日を表示名称に変換するために取得
                    dtMngDef = clsConst.getMngDefDate(clsConst.Enum_MngDefPreCd.PreYMD)
                    dr = dtMngDef.Select("DATE_CD='" & cliCom.getDtItmValue(val) & "'")
                    If dr.Length > 0 Then
                        Return CST_DISPNM_IMP & dr(0).Item("DATE_NM").ToString
                    End If
                    dtPreMngDef = clsConst.getMngDefDate(clsConst.Enum_MngDefPreCd.PrePeriod)
                    dr = dtPreMngDef.Select("DATE_CD='" & cliCom.getDtItmValue(val) & "'")
                    If dr.Length > 0 Then
                        Return CST_DISPNM_IMP & dr(0).Item("DATE_NM").ToString
                    End If
                Case Else

            End Select

            ' Reached for an unmatched code or for a flag outside the two modes.
            Return Nothing
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' テキストの表示名称を取得する
    ''' </summary>
    ''' <param name="flg">文字列取得フラグ</param>
    ''' <param name="val">コード値</param>
    ''' <returns>文字列</returns>
    ''' <remarks>グリッド以外は空で返す</remarks>
    Private Function getDispNm_TextXX(ByVal flg As String, ByVal val As String) As String
        ' Pure pass-through with no master lookup: in grid mode val comes back exactly as given,
        ' including Nothing.
        log(clsSysMst.logLevel.logDBG, "getDispNm_TextXX", "テキストの表示名称を取得する START")
        Try

            Select Case flg
                Case Enum_ColSpreadCate.GridCate
                    Return val
                Case Enum_ColSpreadCate.ColSpreadCate
                Case Else
            End Select

            Return Nothing
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' チェックの表示名称を取得する
    ''' </summary>
    ''' <param name="flg">文字列取得フラグ</param>
    ''' <param name="val">コード値</param>
    ''' <returns>文字列</returns>
    ''' <remarks>チェックの場合は"○"を返す</remarks>
    Private Function getDispNm_CheckXX(ByVal flg As String, ByVal val As String) As String
        ' Only a value equal to the text form of Enum_Check.Check produces the mark. Unchecked
        ' values and every non-grid mode give Nothing, which leaves the cell blank.
        log(clsSysMst.logLevel.logDBG, "getDispNm_CheckXX", "チェックの表示名称を取得する START")
        Try

            Select Case flg
                Case Enum_ColSpreadCate.GridCate
                    ' CStr turns the enum into its numeric text, so val must be exactly that digit
                    ' string; padded or Boolean text does not match.
                    If val = CStr(Enum_Check.Check) Then
                        Return "○"
                    Else
                    End If
                Case Enum_ColSpreadCate.ColSpreadCate
                Case Else
            End Select

            Return Nothing
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 受領者の表示名称を取得する
    ''' </summary>
    ''' <param name="flg">文字列取得フラグ</param>
    ''' <param name="val">コード値</param>
    ''' <returns>文字列</returns>
    ''' <remarks></remarks>
    Private Function getDispNm_Recipient(ByVal flg As String, ByVal val As String) As String
        ' Maps a recipient code to RECIPIENT_NM only in grid mode. Column-spread mode and unknown
        ' codes both return Nothing.
        Dim dr() As DataRow
        Dim dtMngDef As DataTable


        log(clsSysMst.logLevel.logDBG, "getDispNm_Recipient", "受領者の表示名称を取得する START")

        Try

            Select Case flg
                Case Enum_ColSpreadCate.GridCate
                    '受領者を表示名称に変換するために取得
                    dtMngDef = clsConst.getMngDefRecipient(False)
                    dr = dtMngDef.Select("RECIPIENT_CD='" & cliCom.getDtItmValue(val) & "'")
                    If dr.Length > 0 Then
                        Return dr(0).Item("RECIPIENT_NM").ToString
                    End If
                Case Enum_ColSpreadCate.ColSpreadCate
                Case Else
            End Select

            Return Nothing
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 管理状況の表示名称を取得する
    ''' </summary>
    ''' <param name="mngitemCd">管理項目コード</param>
    ''' <param name="flg">文字列取得フラグ</param>
    ''' <param name="val">コード値</param>
    ''' <returns>文字列</returns>
    ''' <remarks></remarks>
    Private Function getDispNm_MngStatus(ByVal mngitemCd As String, ByVal flg As String, ByVal val As String) As String
        ' Resolves a management status code through m_dtMngStatus, with no title gate. Only grid
        ' mode produces text.
        Dim dr() As DataRow


        log(clsSysMst.logLevel.logDBG, "getDispNm_MngStatus", "管理状況の表示名称を取得する START")

        Try
            Select Case flg
                Case Enum_ColSpreadCate.GridCate    '該当データテーブル取得
                    ' The filter needs both the item code and MNGSTATUS_CD, so each item has its
                    ' own set of status codes; the short name of the first match is returned.
                    dr = m_dtMngStatus.Select("MNGITEM_CD='" & cliCom.getDtItmValue(mngitemCd) & "'" & _
                                              " AND MNGSTATUS_CD='" & cliCom.getDtItmValue(val) & "'")
                    If dr.Length > 0 Then
                        Return dr(0).Item("MNGSTATUS_RNM").ToString
                    End If
                Case Enum_ColSpreadCate.ColSpreadCate
                Case Else
            End Select

            Return Nothing
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 保管場所の表示名称を取得する
    ''' </summary>
    ''' <param name="mngitemCd">管理項目コード</param>
    ''' <param name="flg">文字列取得フラグ</param>
    ''' <param name="val">コード値</param>
    ''' <returns>文字列</returns>
    ''' <remarks></remarks>
    Private Function getDispNm_KeepLct(ByVal mngitemCd As String, ByVal flg As String, ByVal val As String) As String
        ' Resolves a storage location code through m_dtMngKeepLct in the same way the status
        ' resolver does. Text is produced only in grid mode.
        Dim dr() As DataRow


        log(clsSysMst.logLevel.logDBG, "getDispNm_KeepLct", "保管場所の表示名称を取得する START")

        Try
            Select Case flg
                Case Enum_ColSpreadCate.GridCate    '該当データテーブル取得
                    ' Filters by item code and KEEPLCT_CD and returns KEEPLCT_RNM. When no row
                    ' matches, the method falls through to Nothing.
                    dr = m_dtMngKeepLct.Select("MNGITEM_CD='" & cliCom.getDtItmValue(mngitemCd) & "'" & _
                                               " AND KEEPLCT_CD='" & cliCom.getDtItmValue(val) & "'")
                    If dr.Length > 0 Then
                        Return dr(0).Item("KEEPLCT_RNM").ToString
                    End If
                Case Enum_ColSpreadCate.ColSpreadCate
                Case Else
            End Select

            Return Nothing
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''     <para>[ 機能 ]</para>
    ''' <para>Ｆ７（更新）を押下した際の処理を行います。</para>
    ''' </summary>
    ''' <remarks>
    '''     <para>[ 備考 ]</para>
    ''' <para>●<b>History:</b>  1.00  2011/08/31</para>
    '''     <para>              </para>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function F7KeyProc() As Boolean


        ' The base F7 processing runs before UpdProc. The return value of MyBase.F7KeyProc is not
        ' checked, so UpdProc runs whatever the base returns.
        log(clsSysMst.logLevel.logNML, "F7KeyProc", "Ｆ７キー押下 Start")

        Try
            '基底クラスの処理を呼び出す
            Call MyBase.F7KeyProc()
            ' Reached only if the base call did not throw. An exception from either call is
            ' rethrown, and otherwise the method returns True.
            Call UpdProc()

        Catch ex As Exception
            Throw
        End Try

        Return True
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''     <para>[ 機能 ]</para>
    ''' <para>Ｆ５（削除）を押下した際の処理を行います。</para>
    ''' </summary>
    ''' <remarks>
    '''     <para>[ 備考 ]</para>
    ''' <para>●<b>History:</b>  1.00  2011/08/31</para>
    '''     <para>              </para>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function F5KeyProc() As Boolean


        ' The base F5 processing runs before DelProc, and the base return value is likewise
        ' ignored.
        log(clsSysMst.logLevel.logNML, "F5KeyProc", "Ｆ５キー押下 Start")

        Try
            '基底クラスの処理を呼び出す
            Call MyBase.F5KeyProc()
            ' Reached only if the base call did not throw. The method returns True whenever no
            ' exception escapes.
            Call DelProc()

        Catch ex As Exception
            Throw
        End Try

        Return True
    End Function
End Class

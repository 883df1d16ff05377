''' <summary>
''' Builds the optional filter conditions for a search over basic patient information (alias BI),
''' management items (MII) and lending records (LI), and binds the values those conditions need.
''' setDetailSql returns a string of " AND ..." clauses with @-named placeholders, and
''' setDetailParameters declares and fills those same placeholders on the given XCM.clsDB. Both
''' methods read the same form checkboxes and the same three section flags. They must be called with
''' the same flags and with unchanged form state, so that every placeholder in the SQL has a bound
''' value and no parameter is bound that the SQL lacks. The two enums turn the form's
''' matching-criteria value into LIKE patterns and branch selectors.
''' </summary>
Public NotInheritable Class clsPRINELIN010F020

#Region "Enum定数"
    ''' <summary>
    ''' 検索方法Enum定数
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum Enum_SelType
        ''' <summary>通常検索</summary>
        NormalSelect = 1
        ''' <summary>詳細検索</summary>
        DetailSelect = 2
        ''' <summary>検索リスト出力時</summary>
        SearchSelect = 3
    End Enum

    ''' <summary>
    ''' 文字列検索Enum定数
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum Enum_StringSelType
        ''' <summary>前方一致</summary>
        Prev = 1
        ''' <summary>後方一致</summary>
        Back = 2
        ''' <summary>部分一致</summary>
        Both = 3
        ''' <summary>完全一致</summary>
        Exact = 4
    End Enum
#End Region

#Region "作成sql"
    ''' <summary>
    ''' WHERE句の作成
    ''' </summary>
    ''' <param name="frm"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function setDetailSql(ByVal frm As PRINELIN010F020, ByVal bBasicInfo As Boolean, ByVal bMngItemInfo As Boolean, ByVal bLendInfo As Boolean) As String
        ' Starts empty, so if all three flags are False or no checkbox is ticked the result is ""
        ' and the caller's query stays unfiltered. Every clause begins with " AND ", so the query
        ' it is appended to must already have a WHERE condition and must define the aliases BI,
        ' MII and LI for the sections that are switched on.
        Dim strSql As String = ""

        ' 基本情報
        If bBasicInfo = True Then
            ' 登録番号の指定
            If frm.chk003PRINELIN010F020.Checked = True Then
                ' Exact match on the registration number; setDetailParameters binds it from msk004
                ' under the same checkbox.
                strSql &= " AND BI.PATIENT_NO = @B_PATIENT_NO"
            End If

            ' 名称の指定
            If frm.chk005PRINELIN010F020.Checked = True Then
                ' 患者カナ名(日本語名)が空の場合
                If String.IsNullOrEmpty(frm.txt006PRINELIN010F020.Text) = True Then
                    ' NULLとする
                    strSql &= " AND BI.PATIENT_KNM IS NULL "
                Else
                    ' NULL以外
                    strSql &= " AND ((1 = @B_RDO_PATIENT_KNM AND (BI.PATIENT_KNM LIKE @B_PATIENT_KNM " &
                              "OR BI.PREVIOUS1_KNM LIKE @B_PATIENT_KNM OR BI.PREVIOUS2_KNM LIKE @B_PATIENT_KNM)) " &
                              " OR  (2 = @B_RDO_PATIENT_KNM AND (BI.PATIENT_KNM LIKE @B_PATIENT_KNM " &
                              "OR BI.PREVIOUS1_KNM LIKE @B_PATIENT_KNM OR BI.PREVIOUS2_KNM LIKE @B_PATIENT_KNM)) " &
                              " OR  (3 = @B_RDO_PATIENT_KNM AND (BI.PATIENT_KNM LIKE @B_PATIENT_KNM " &
                              "OR BI.PREVIOUS1_KNM LIKE @B_PATIENT_KNM OR BI.PREVIOUS2_KNM LIKE @B_PATIENT_KNM)) " &
                              " OR  (4 = @B_RDO_PATIENT_KNM AND (BI.PATIENT_KNM LIKE @B_PATIENT_KNM " &
                              "OR BI.PREVIOUS1_KNM LIKE @B_PATIENT_KNM OR BI.PREVIOUS2_KNM LIKE @B_PATIENT_KNM)))"
                End If
            End If

            ' 性別の指定
            If frm.chk012PRINELIN010F020.Checked = True Then
                ' Gender is an exact match on the code shown in cmb013. The name block above turns
                ' an empty name box into an IS NULL test and otherwise into a four-way OR, so that
                ' one SQL text serves every matching mode.
                strSql &= " AND BI.GENDER_CD = @B_GENDER_CD"
            End If
        End If

        ' 管理項目情報
        If bMngItemInfo = True Then
            ' 管理項目コードの指定
            If frm.chk016PRINELIN010F020.Checked = True Then
                ' Exact match on the management item code taken from cmb017.
                strSql &= " AND MII.MNGITEM_CD = @M_MNGITEM_CD"
            End If

            ' 区分1コードの指定
            If frm.chk019PRINELIN010F020.Checked = True Then
                ' 日付が表示されている場合
                If frm.dte071PRINELIN010F020.Visible = True Then
                    ' 日付がどちらも入力されていない場合
                    If frm.dte071PRINELIN010F020.DateValue = DateTime.MinValue AndAlso frm.dte073PRINELIN010F020.DateValue = DateTime.MinValue Then
                        ' NULLする
                        strSql &= " AND MII.DIV1_CD IS NULL "
                        ' 日付がどちらか入力されている場合
                    Else
                        ' A range is used when the date pickers are shown and at least one end is
                        ' entered. setDetailParameters fills a missing end with DATE_MIN or
                        ' DATE_MAX, so entering only the From date gives an open-ended "from that
                        ' date onward" range.
                        strSql &= " AND MII.DIV1_CD BETWEEN @M_DIV1_CDFROM AND @M_DIV1_CDTO"
                    End If
                    ' コンボまたはテキストが表示されている場合
                Else
                    ' Equality is used when the DIV1 input is a combo or a text box;
                    ' setDetailParameters takes the value from cmb020 if it is visible, otherwise
                    ' from txt022.
                    strSql &= " AND MII.DIV1_CD = @M_DIV1_CD"
                End If
            End If

            ' 区分2コードの指定
            If frm.chk023PRINELIN010F020.Checked = True Then
                ' 日付が表示されている場合
                If frm.dte074PRINELIN010F020.Visible = True Then
                    ' 日付がどちらも入力されていない場合
                    If frm.dte074PRINELIN010F020.DateValue = DateTime.MinValue AndAlso frm.dte076PRINELIN010F020.DateValue = DateTime.MinValue Then
                        ' NULLする
                        strSql &= " AND MII.DIV2_CD IS NULL "
                        ' 日付がどちらか入力されている場合
                    Else
                        ' Same range rule as DIV1, driven by the dte074/dte076 pair. Both pickers
                        ' empty yields the IS NULL branch above, which needs no parameters.
                        strSql &= " AND MII.DIV2_CD BETWEEN @M_DIV2_CDFROM AND @M_DIV2_CDTO"
                    End If
                    ' コンボまたはテキストが表示されている場合
                Else
                    ' Equality on DIV2, bound from cmb024 if it is visible, otherwise from txt026.
                    strSql &= " AND MII.DIV2_CD = @M_DIV2_CD"
                End If
            End If

            ' 保管場所の指定
            If frm.chk027PRINELIN010F020.Checked = True Then
                ' Storage location is an exact match on the code taken from cmb028.
                strSql &= " AND MII.KEEPLCT_CD = @M_KEEPLCT_CD"
            End If

            ' 状態の指定
            If frm.chk030PRINELIN010F020.Checked = True Then
                ' Status is an exact match on the code taken from cmb031.
                strSql &= " AND MII.MNGSTATUS_CD = @M_MNGSTATUS_CD"
            End If

            ' 管理項目日付1の指定
            If frm.chk033PRINELIN010F020.Checked = True Then
                ' 管理項目日付1がどちらも入力されていない場合
                If frm.dte034PRINELIN010F020.DateValue = DateTime.MinValue AndAlso frm.dte036PRINELIN010F020.DateValue = DateTime.MinValue Then
                    ' A ticked date filter with both pickers empty means "search for rows with no
                    ' date", not "no filter".
                    strSql &= " AND MII.DATE1 IS NULL "
                Else
                    ' Each of the two ends may be empty; the parameter side replaces an empty From
                    ' with DATE_MIN and an empty To with DATE_MAX.
                    strSql &= " AND MII.DATE1 BETWEEN @M_DATE1FROM AND @M_DATE1TO"
                End If
            End If

            ' 管理項目日付2の指定
            If frm.chk037PRINELIN010F020.Checked = True Then
                ' 管理項目日付2がどちらも入力されていない場合
                If frm.dte038PRINELIN010F020.DateValue = DateTime.MinValue AndAlso frm.dte040PRINELIN010F020.DateValue = DateTime.MinValue Then
                    ' Same empty-means-NULL rule as date 1, checked on the dte038/dte040 pair.
                    strSql &= " AND MII.DATE2 IS NULL "
                Else
                    ' The range ends are bound as @M_DATE2FROM/@M_DATE2TO, with the same open-end
                    ' fill as date 1.
                    strSql &= " AND MII.DATE2 BETWEEN @M_DATE2FROM AND @M_DATE2TO"
                End If
            End If

            ' 担当医の指定
            If frm.chk041PRINELIN010F020.Checked = True Then
                ' Exact match on the doctor code taken from cmb042.
                strSql &= " AND MII.DOCTOR_CD = @M_DOCTOR_CD"
            End If
            ' 病歴No.の指定
            If frm.chk078PRINELIN010F020.Checked = True Then
                ' Exact match on the text of msk079.
                strSql &= " AND MII.BYOREKI_NO = @M_BYOREKI_NO"
            End If

        End If

        ' 貸出し情報
        If bLendInfo = True Then
            ' 貸出期限超過
            If frm.chk077PRINELIN010F020.Checked = True Then
                ' Overdue filter: keeps loans whose expected return date is on or before today's
                ' date minus the day count, and the database does the subtraction. Both
                ' placeholders are bound together under chk077, today as a date string without a
                ' time part.
                strSql &= " AND LI.EXPECTBACK_DT <= @NOW_DT_LENDINFO - @EXPECTBACKDAY"
            End If

            ' 貸出区分の指定
            If frm.chk049PRINELIN010F020.Checked = True Then
                ' Exact match on the text of msk050.
                strSql &= " AND LI.SLIP_CD = @L_SLIP_CD"
            End If

            ' 貸出日付の指定
            If frm.chk051PRINELIN010F020.Checked = True Then
                ' 入力していない場合
                If frm.dte052PRINELIN010F020.DateValue = DateTime.MinValue AndAlso frm.dte054PRINELIN010F020.DateValue = DateTime.MinValue Then
                    ' Both issue-date pickers empty selects loans with no issue date.
                    strSql &= " AND LI.ISSUE_DT IS NULL "
                    ' 入力している場合
                Else
                    ' The open ends are filled with DATE_MIN/DATE_MAX when bound, so one entered
                    ' date is enough to form a range.
                    strSql &= " AND LI.ISSUE_DT BETWEEN @L_ISSUE_DTFROM AND @L_ISSUE_DTTO"
                End If
            End If

            ' 貸出目的の指定
            If frm.chk055PRINELIN010F020.Checked = True Then
                ' Exact match on the code taken from cmb056.
                strSql &= " AND LI.LENDAIM_CD = @L_LENDAIM_CD"
            End If

            ' 要回収場所の指定
            If frm.chk058PRINELIN010F020.Checked = True Then
                ' 入力していない場合
                If String.IsNullOrEmpty(frm.cmb059PRINELIN010F020.Text) = True Then
                    ' An empty combo text means "no location set". setDetailParameters skips
                    ' binding in this case, and this clause needs no parameter.
                    strSql &= " AND LI.LCT_CD IS NULL "
                    ' 入力している場合
                Else
                    ' Only reached when cmb059 has text, which is the same condition under which
                    ' @L_LCT_CD is bound.
                    strSql &= " AND LI.LCT_CD = @L_LCT_CD"
                End If
            End If

            ' 要回収場所名
            If frm.chk094PRINELIN010F020.Checked = True Then
                ' 入力していない場合
                If String.IsNullOrEmpty(frm.txt095PRINELIN010F020.Text) = True Then
                    ' An empty name box selects rows whose location name is NULL; no parameters
                    ' are bound for this case.
                    strSql &= " AND LI.LCT_NM IS NULL "
                    ' 入力している場合
                Else
                    ' @L_RDO_LCT_NM holds the match mode as "1"-"4", so exactly one OR branch can
                    ' be true. Branches 1-3 use LIKE with the wildcard pattern built in
                    ' setDetailParameters, and branch 4 compares with = against the plain text.
                    strSql &= " AND ((1 = @L_RDO_LCT_NM AND LI.LCT_NM LIKE @L_LCT_NM) " &
                              " OR  (2 = @L_RDO_LCT_NM AND LI.LCT_NM LIKE @L_LCT_NM) " &
                              " OR  (3 = @L_RDO_LCT_NM AND LI.LCT_NM LIKE @L_LCT_NM) " &
                              " OR  (4 = @L_RDO_LCT_NM AND LI.LCT_NM = @L_LCT_NM))"
                End If
            End If

            ' 予定返却日
            If frm.chk061PRINELIN010F020.Checked = True Then
                ' 入力していない場合
                If frm.dte062PRINELIN010F020.DateValue = DateTime.MinValue AndAlso frm.dte064PRINELIN010F020.DateValue = DateTime.MinValue Then
                    ' Both expected-return pickers empty selects loans with no expected return
                    ' date.
                    strSql &= " AND LI.EXPECTBACK_DT IS NULL "
                    ' 入力している場合
                Else
                    ' This range is separate from the overdue filter above; if both are ticked,
                    ' both conditions apply to EXPECTBACK_DT.
                    strSql &= " AND LI.EXPECTBACK_DT BETWEEN @L_EXPECTBACK_DTFROM AND @L_EXPECTBACK_DTTO"
                End If
            End If

            ' 借用者の指定
            If frm.chk065PRINELIN010F020.Checked = True Then
                ' 入力していない場合
                If String.IsNullOrEmpty(frm.cmb066PRINELIN010F020.Text) = True Then
                    ' An empty borrower combo selects loans with no borrower code, and no
                    ' parameter is bound for it.
                    strSql &= " AND LI.BORROWER_CD IS NULL "
                    ' 入力している場合
                Else
                    ' Bound only when cmb066 has text, matching the branch chosen here.
                    strSql &= " AND LI.BORROWER_CD = @L_BORROWER_CD"
                End If
            End If

            ' 借用者名
            If frm.chk101PRINELIN010F020.Checked = True Then
                ' 入力していない場合
                If String.IsNullOrEmpty(frm.txt102PRINELIN010F020.Text) = True Then
                    ' An empty borrower-name box selects rows whose borrower name is NULL.
                    strSql &= " AND LI.BORROWER_NM IS NULL "
                    ' 入力している場合
                Else
                    ' The same four-branch scheme as the location name: modes 1-3 use LIKE with a
                    ' pattern, and mode 4 uses = with the raw text.
                    strSql &= " AND ((1 = @L_RDO_BORROWER_NM AND LI.BORROWER_NM LIKE @L_BORROWER_NM)" &
                              " OR  (2 = @L_RDO_BORROWER_NM AND LI.BORROWER_NM LIKE @L_BORROWER_NM)" &
                              " OR  (3 = @L_RDO_BORROWER_NM AND LI.BORROWER_NM LIKE @L_BORROWER_NM)" &
                              " OR  (4 = @L_RDO_BORROWER_NM AND LI.BORROWER_NM = @L_BORROWER_NM))"
                End If
            End If
        End If

        ' The caller appends this fragment to its own query text and must then call
        ' setDetailParameters with the same flags before running it.
        Return strSql
    End Function

#End Region

#Region "setParameters"
    ''' <summary>
    ''' SQLパラメータの設定
    ''' </summary>
    ''' <param name="frm"></param>
    ''' <param name="db"></param>
    ''' <remarks></remarks>
    Public Sub setDetailParameters(ByVal frm As PRINELIN010F020, ByVal db As XCM.clsDB, ByVal bBasicInfo As Boolean, ByVal bMngItemInfo As Boolean, ByVal bLendInfo As Boolean)
        ' Helper whose getFromToValue splits the two date-picker texts into a From/To pair for the
        ' range parameters.
        Dim com As New XSP.clsCom

        ' Reused for two ranges, issue date and expected return date; each use overwrites it
        ' before reading.
        Dim aryDate As String()
        ' Holds the From/To pair for management date 1.
        Dim aryMngItemDate1 As String()
        ' Holds the From/To pair for management date 2.
        Dim aryMngItemDate2 As String()
        ' Holds the From/To pair for the DIV1 date range.
        Dim aryLendDate1 As String()
        ' Holds the From/To pair for the DIV2 date range.
        Dim aryLendDate2 As String()

        ' 基本情報
        If bBasicInfo = True Then
            ' 登録番号の指定
            If frm.chk003PRINELIN010F020.Checked = True Then
                ' setParamDa declares a parameter with a type code, and setValDa then gives it a
                ' value. The name must match the placeholder text in setDetailSql exactly.
                db.setParamDa("@B_PATIENT_NO", 5)
                db.setValDa("@B_PATIENT_NO", frm.msk004PRINELIN010F020.Text)
            End If

            ' 名称の指定
            If frm.chk005PRINELIN010F020.Checked = True Then
                ' 入力している場合
                If String.IsNullOrEmpty(frm.txt006PRINELIN010F020.Text) = False Then
                    ' Declared only when the name box has text, mirroring setDetailSql, where an
                    ' empty box becomes IS NULL with no placeholders. The pattern is matched
                    ' against the current name and both previous names.
                    db.setParamDa("@B_PATIENT_KNM", 5)
                    db.setParamDa("@B_RDO_PATIENT_KNM", 5)
                    ' The form's matching mode picks the pattern. For input ABC: Prev gives
                    ' "ABC%", Back "%ABC", Both "%ABC%", and Exact "ABC". The mode number is also
                    ' bound, so the matching OR branch in the SQL becomes the live one.
                    Select Case CType(frm.lik007PRINELIN010F020.MatchingCriteria, Enum_StringSelType)
                        Case Enum_StringSelType.Prev '前方一致
                            db.setValDa("@B_PATIENT_KNM", frm.txt006PRINELIN010F020.Text & "%")
                            db.setValDa("@B_RDO_PATIENT_KNM", CStr(Enum_StringSelType.Prev))
                        Case Enum_StringSelType.Back '後方一致
                            db.setValDa("@B_PATIENT_KNM", "%" & frm.txt006PRINELIN010F020.Text)
                            db.setValDa("@B_RDO_PATIENT_KNM", CStr(Enum_StringSelType.Back))
                        Case Enum_StringSelType.Both '部分一致
                            db.setValDa("@B_PATIENT_KNM", "%" & frm.txt006PRINELIN010F020.Text & "%")
                            db.setValDa("@B_RDO_PATIENT_KNM", CStr(Enum_StringSelType.Both))
                        Case Enum_StringSelType.Exact '完全一致
                            ' For exact mode the plain text is still compared with LIKE in the
                            ' SQL, since all four patient-name branches use LIKE.
                            db.setValDa("@B_PATIENT_KNM", frm.txt006PRINELIN010F020.Text)
                            db.setValDa("@B_RDO_PATIENT_KNM", CStr(Enum_StringSelType.Exact))
                    End Select
                End If
            End If

            ' 性別の指定
            If frm.chk012PRINELIN010F020.Checked = True Then
                ' Gender code is taken from the combo's text.
                db.setParamDa("@B_GENDER_CD", 5)
                db.setValDa("@B_GENDER_CD", frm.cmb013PRINELIN010F020.Text)
            End If
        End If

        ' 管理項目情報
        If bMngItemInfo = True Then
            ' 管理項目コードの指定
            If frm.chk016PRINELIN010F020.Checked = True Then
                ' Management item code is taken from the combo's text.
                db.setParamDa("@M_MNGITEM_CD", 5)
                db.setValDa("@M_MNGITEM_CD", frm.cmb017PRINELIN010F020.Text)
            End If

            ' 区分1コードの指定
            If frm.chk019PRINELIN010F020.Checked = True Then
                ' コンボを表示している場合
                If frm.cmb020PRINELIN010F020.Visible = True Then
                    ' The combo is checked first here, while setDetailSql chooses between range
                    ' and equality by the DIV1 date picker's visibility alone.
                    db.setParamDa("@M_DIV1_CD", 5)
                    db.setValDa("@M_DIV1_CD", frm.cmb020PRINELIN010F020.Text)
                    ' 日付を表示している場合
                ElseIf frm.dte071PRINELIN010F020.Visible = True Then
                    ' 両方未入力の場合
                    If frm.dte071PRINELIN010F020.DateValue = DateTime.MinValue AndAlso frm.dte073PRINELIN010F020.DateValue = DateTime.MinValue Then
                        '何もしない
                    Else
                        ' Element 0 is treated as From and element 1 as To. A side that comes back
                        ' as Nothing is replaced with DATE_MIN or DATE_MAX formatted as yyyy/MM/dd
                        ' text, so one empty end still gives a closed BETWEEN.
                        aryLendDate1 = com.getFromToValue(frm.dte071PRINELIN010F020.Text, frm.dte073PRINELIN010F020.Text)
                        db.setParamDa("@M_DIV1_CDFROM", 5)
                        db.setValDa("@M_DIV1_CDFROM", IIf(aryLendDate1(0) Is Nothing, XCM.clsConst.DATE_MIN.ToString("yyyy/MM/dd"), aryLendDate1(0)))
                        db.setParamDa("@M_DIV1_CDTO", 5)
                        db.setValDa("@M_DIV1_CDTO", IIf(aryLendDate1(1) Is Nothing, XCM.clsConst.DATE_MAX.ToString("yyyy/MM/dd"), aryLendDate1(1)))
                    End If
                    ' テキストを表示している場合
                Else
                    ' Neither the combo nor the date pickers are shown, so the value comes from
                    ' the text box.
                    db.setParamDa("@M_DIV1_CD", 5)
                    db.setValDa("@M_DIV1_CD", frm.txt022PRINELIN010F020.Text)
                End If
            End If

            ' 区分2コードの指定
            If frm.chk023PRINELIN010F020.Checked = True Then
                ' コンボを表示している場合
                If frm.cmb024PRINELIN010F020.Visible = True Then
                    ' DIV2 follows the same combo, then date, then text order as DIV1.
                    db.setParamDa("@M_DIV2_CD", 5)
                    db.setValDa("@M_DIV2_CD", frm.cmb024PRINELIN010F020.Text)
                    ' 日付を表示している場合
                ElseIf frm.dte074PRINELIN010F020.Visible = True Then
                    ' 両方未入力の場合
                    If frm.dte074PRINELIN010F020.DateValue = DateTime.MinValue AndAlso frm.dte076PRINELIN010F020.DateValue = DateTime.MinValue Then
                        '何もしない
                    Else
                        ' Same open-end fill as DIV1: a Nothing side becomes DATE_MIN or DATE_MAX
                        ' as yyyy/MM/dd text.
                        aryLendDate2 = com.getFromToValue(frm.dte074PRINELIN010F020.Text, frm.dte076PRINELIN010F020.Text)
                        db.setParamDa("@M_DIV2_CDFROM", 5)
                        db.setValDa("@M_DIV2_CDFROM", IIf(aryLendDate2(0) Is Nothing, XCM.clsConst.DATE_MIN.ToString("yyyy/MM/dd"), aryLendDate2(0)))
                        db.setParamDa("@M_DIV2_CDTO", 5)
                        db.setValDa("@M_DIV2_CDTO", IIf(aryLendDate2(1) Is Nothing, XCM.clsConst.DATE_MAX.ToString("yyyy/MM/dd"), aryLendDate2(1)))
                    End If
                    ' テキストを表示している場合
                Else
                    ' Text-box value is used when neither the combo nor the date pickers are
                    ' visible.
                    db.setParamDa("@M_DIV2_CD", 5)
                    db.setValDa("@M_DIV2_CD", frm.txt026PRINELIN010F020.Text)
                End If
            End If

            ' 保管場所コードの指定
            If frm.chk027PRINELIN010F020.Checked = True Then
                ' Storage location code is taken from the combo's text.
                db.setParamDa("@M_KEEPLCT_CD", 5)
                db.setValDa("@M_KEEPLCT_CD", frm.cmb028PRINELIN010F020.Text)
            End If

            ' 状態コードの指定
            If frm.chk030PRINELIN010F020.Checked = True Then
                ' Status code is taken from the combo's text.
                db.setParamDa("@M_MNGSTATUS_CD", 5)
                db.setValDa("@M_MNGSTATUS_CD", frm.cmb031PRINELIN010F020.Text)
            End If

            ' 管理項目日付1の指定
            If frm.chk033PRINELIN010F020.Checked = True Then
                ' どちらも入力されていない場合
                If frm.dte034PRINELIN010F020.DateValue = DateTime.MinValue AndAlso frm.dte036PRINELIN010F020.DateValue = DateTime.MinValue Then
                    ' 何もしない
                Else
                    ' Nothing is bound when both pickers are empty, because the SQL then uses IS
                    ' NULL.
                    aryMngItemDate1 = com.getFromToValue(frm.dte034PRINELIN010F020.Text, frm.dte036PRINELIN010F020.Text)
                    ' Date parameters use type code 2, unlike the code 5 used for the
                    ' string-valued ones.
                    db.setParamDa("@M_DATE1FROM", 2)
                    ' An empty or Nothing From becomes DATE_MIN itself, passed as the constant
                    ' rather than as formatted text. This differs from the DIV ranges, which check
                    ' only for Nothing.
                    db.setValDa("@M_DATE1FROM", IIf(String.IsNullOrEmpty(aryMngItemDate1(0)), XCM.clsConst.DATE_MIN, aryMngItemDate1(0)))
                    db.setParamDa("@M_DATE1TO", 2)
                    ' An empty To becomes DATE_MAX, so entering only the From date matches every
                    ' later date.
                    db.setValDa("@M_DATE1TO", IIf(String.IsNullOrEmpty(aryMngItemDate1(1)), XCM.clsConst.DATE_MAX, aryMngItemDate1(1)))
                End If
            End If

            ' 管理項目日付2の指定
            If frm.chk037PRINELIN010F020.Checked = True Then
                ' どちらも入力されていない場合
                If frm.dte038PRINELIN010F020.DateValue = DateTime.MinValue AndAlso frm.dte040PRINELIN010F020.DateValue = DateTime.MinValue Then
                    ' 何もしない
                Else
                    ' Same handling as management date 1, applied to the dte038/dte040 pair.
                    aryMngItemDate2 = com.getFromToValue(frm.dte038PRINELIN010F020.Text, frm.dte040PRINELIN010F020.Text)
                    db.setParamDa("@M_DATE2FROM", 2)
                    db.setValDa("@M_DATE2FROM", IIf(String.IsNullOrEmpty(aryMngItemDate2(0)), XCM.clsConst.DATE_MIN, aryMngItemDate2(0)))
                    db.setParamDa("@M_DATE2TO", 2)
                    db.setValDa("@M_DATE2TO", IIf(String.IsNullOrEmpty(aryMngItemDate2(1)), XCM.clsConst.DATE_MAX, aryMngItemDate2(1)))
                End If
            End If

            ' 担当医コードの指定
            If frm.chk041PRINELIN010F020.Checked = True Then
                ' Doctor code is taken from the combo's text.
                db.setParamDa("@M_DOCTOR_CD", 5)
                db.setValDa("@M_DOCTOR_CD", frm.cmb042PRINELIN010F020.Text)
            End If

            ' 病歴No.の指定
            If frm.chk078PRINELIN010F020.Checked = True Then
                ' Bound from the masked text box msk079.
                db.setParamDa("@M_BYOREKI_NO", 5)
                db.setValDa("@M_BYOREKI_NO", frm.msk079PRINELIN010F020.Text)
            End If

        End If

        ' 貸出し情報
        If bLendInfo = True Then
            ' 貸出期限超過
            If frm.chk077PRINELIN010F020.Checked = True Then
                ' The day count is taken as text from nud078 and used in the SQL subtraction from
                ' today.
                db.setParamDa("@EXPECTBACKDAY", 0)
                db.setValDa("@EXPECTBACKDAY", frm.nud078PRINELIN010F020.Text)

                db.setParamDa("@NOW_DT_LENDINFO", 2)
                ' Today is formatted as yyyy/MM/dd, which drops the time of day, so the overdue
                ' test compares whole dates.
                db.setValDa("@NOW_DT_LENDINFO", Now.ToString("yyyy/MM/dd"))
            End If

            ' 貸出区分の指定
            If frm.chk049PRINELIN010F020.Checked = True Then
                ' Bound from the masked text box msk050.
                db.setParamDa("@L_SLIP_CD", 5)
                db.setValDa("@L_SLIP_CD", frm.msk050PRINELIN010F020.Text)
            End If

            ' 貸出日付の指定
            If frm.chk051PRINELIN010F020.Checked = True Then
                ' どちらも入力されていない場合
                If frm.dte052PRINELIN010F020.DateValue = DateTime.MinValue AndAlso frm.dte054PRINELIN010F020.DateValue = DateTime.MinValue Then
                    ' 何もしない
                Else
                    ' The issue-date pair reuses aryDate; open ends are filled with DATE_MIN or
                    ' DATE_MAX below.
                    aryDate = com.getFromToValue(frm.dte052PRINELIN010F020.Text, frm.dte054PRINELIN010F020.Text)
                    db.setParamDa("@L_ISSUE_DTFROM", 2)
                    db.setValDa("@L_ISSUE_DTFROM", IIf(String.IsNullOrEmpty(aryDate(0)), XCM.clsConst.DATE_MIN, aryDate(0)))
                    db.setParamDa("@L_ISSUE_DTTO", 2)
                    db.setValDa("@L_ISSUE_DTTO", IIf(String.IsNullOrEmpty(aryDate(1)), XCM.clsConst.DATE_MAX, aryDate(1)))
                End If
            End If

            ' 貸出目的コードの指定
            If frm.chk055PRINELIN010F020.Checked = True Then
                ' Lending purpose code is taken from the combo's text.
                db.setParamDa("@L_LENDAIM_CD", 5)
                db.setValDa("@L_LENDAIM_CD", frm.cmb056PRINELIN010F020.Text)
            End If

            ' 要回収場所の指定
            If frm.chk058PRINELIN010F020.Checked = True AndAlso Not String.IsNullOrEmpty(frm.cmb059PRINELIN010F020.Text) Then
                ' Ticked and non-empty are tested together, because the empty case is the IS NULL
                ' clause, which has no placeholder.
                db.setParamDa("@L_LCT_CD", 5)
                db.setValDa("@L_LCT_CD", frm.cmb059PRINELIN010F020.Text)
            End If

            ' 要回収場所名の指定
            If frm.chk094PRINELIN010F020.Checked = True Then
                ' 入力している場合
                If String.IsNullOrEmpty(frm.txt095PRINELIN010F020.Text) = False Then
                    ' Declared only for a non-empty name, matching the SQL branch that references
                    ' these placeholders.
                    db.setParamDa("@L_LCT_NM", 5)
                    db.setParamDa("@L_RDO_LCT_NM", 5)
                    ' For input ABC: Prev gives "ABC%", Back "%ABC", Both "%ABC%", and Exact
                    ' "ABC", which the SQL compares with = in branch 4.
                    Select Case CType(frm.lik096PRINELIN010F020.MatchingCriteria, Enum_StringSelType)
                        Case Enum_StringSelType.Prev '前方一致
                            db.setValDa("@L_LCT_NM", frm.txt095PRINELIN010F020.Text & "%")
                            db.setValDa("@L_RDO_LCT_NM", CStr(Enum_StringSelType.Prev))
                        Case Enum_StringSelType.Back '後方一致
                            db.setValDa("@L_LCT_NM", "%" & frm.txt095PRINELIN010F020.Text)
                            db.setValDa("@L_RDO_LCT_NM", CStr(Enum_StringSelType.Back))
                        Case Enum_StringSelType.Both '部分一致
                            db.setValDa("@L_LCT_NM", "%" & frm.txt095PRINELIN010F020.Text & "%")
                            db.setValDa("@L_RDO_LCT_NM", CStr(Enum_StringSelType.Both))
                        Case Enum_StringSelType.Exact '完全一致
                            db.setValDa("@L_LCT_NM", frm.txt095PRINELIN010F020.Text)
                            db.setValDa("@L_RDO_LCT_NM", CStr(Enum_StringSelType.Exact))
                    End Select
                End If
            End If

            ' 予定返却日の指定
            If frm.chk061PRINELIN010F020.Checked = True Then
                ' どちらも入力されていない場合
                If frm.dte062PRINELIN010F020.DateValue = DateTime.MinValue AndAlso frm.dte064PRINELIN010F020.DateValue = DateTime.MinValue Then
                    ' 何もしない
                Else
                    ' aryDate is overwritten here with the expected-return pair; the issue-date
                    ' values bound earlier were already copied into their parameters.
                    aryDate = com.getFromToValue(frm.dte062PRINELIN010F020.Text, frm.dte064PRINELIN010F020.Text)
                    db.setParamDa("@L_EXPECTBACK_DTFROM", 2)
                    db.setValDa("@L_EXPECTBACK_DTFROM", IIf(String.IsNullOrEmpty(aryDate(0)), XCM.clsConst.DATE_MIN, aryDate(0)))
                    db.setParamDa("@L_EXPECTBACK_DTTO", 2)
                    db.setValDa("@L_EXPECTBACK_DTTO", IIf(String.IsNullOrEmpty(aryDate(1)), XCM.clsConst.DATE_MAX, aryDate(1)))
                End If
            End If

            ' 借用者の指定
            If frm.chk065PRINELIN010F020.Checked = True AndAlso Not String.IsNullOrEmpty(frm.cmb066PRINELIN010F020.Text) Then
                ' Bound only when the combo has text, the same condition under which the SQL uses
                ' equality instead of IS NULL.
                db.setParamDa("@L_BORROWER_CD", 5)
                db.setValDa("@L_BORROWER_CD", frm.cmb066PRINELIN010F020.Text)
            End If

            ' 借用者名の指定
            If frm.chk101PRINELIN010F020.Checked = True Then
                ' 入力している場合
                If String.IsNullOrEmpty(frm.txt102PRINELIN010F020.Text) = False Then
                    ' The borrower-name mode handling mirrors the location name: the pattern plus
                    ' the mode number selecting one OR branch.
                    db.setParamDa("@L_BORROWER_NM", 5)
                    db.setParamDa("@L_RDO_BORROWER_NM", 5)
                    ' For input ABC: Prev gives "ABC%", Back "%ABC", Both "%ABC%", and Exact "ABC"
                    ' for the = branch.
                    Select Case CType(frm.lik103PRINELIN010F020.MatchingCriteria, Enum_StringSelType)
                        Case Enum_StringSelType.Prev '前方一致
                            db.setValDa("@L_BORROWER_NM", frm.txt102PRINELIN010F020.Text & "%")
                            db.setValDa("@L_RDO_BORROWER_NM", CStr(Enum_StringSelType.Prev))
                        Case Enum_StringSelType.Back '後方一致
                            db.setValDa("@L_BORROWER_NM", "%" & frm.txt102PRINELIN010F020.Text)
                            db.setValDa("@L_RDO_BORROWER_NM", CStr(Enum_StringSelType.Back))
                        Case Enum_StringSelType.Both '部分一致
                            db.setValDa("@L_BORROWER_NM", "%" & frm.txt102PRINELIN010F020.Text & "%")
                            db.setValDa("@L_RDO_BORROWER_NM", CStr(Enum_StringSelType.Both))
                        Case Enum_StringSelType.Exact '完全一致
                            db.setValDa("@L_BORROWER_NM", frm.txt102PRINELIN010F020.Text)
                            db.setValDa("@L_RDO_BORROWER_NM", CStr(Enum_StringSelType.Exact))
                    End Select
                End If
            End If
        End If

        ' Only the local references are cleared; the caller's clsDB object keeps every parameter
        ' bound above for the query it runs next.
        db = Nothing
        com = Nothing
    End Sub
#End Region
End Class

' Counts date inconsistencies in admission, department-history and surgery records, each private
' function returning how many base records fail its rule. Every function follows the same path: it
' opens its own clsDB, fills dtMain from a base query, and for each base row sets a keyed per-row
' query, refills dtDb and compares dates from the two tables. A progress bar shows the running row
' count, the form is repainted for each row, and Finally clears the bar and disposes both tables.
' The class settings strENV0005, strENV0078 and strENV0079 select how adjoining or elapsed days
' are counted, and no function uses another's result. Exceptions, such as a date string Date.Parse
' can't read, are rethrown, so a caller gets either a complete count or an exception.
Imports XCM

Partial Public Class MAX030F010
    Inherits MAX000F020

#Region "変数定義 "
#End Region

#Region "■入退院■"
#Region "■GetMTI_HSP_CHK2－Start■ 退院日が次の入院日よりも未来日のチェック"
    ''' <summary>
    '''  GetMTI_HSP_CHK2 = HSP_ERR_CNT 退院日が次の入院日よりも未来日のチェック
    ''' </summary>
    ''' <returns></returns>
    Private Function GetMTI_HSP_CHK2() As Integer

        log(clsSysMst.logLevel.logNML, "GetMTI_HSP_CHK2", "退院日が次の入院日よりも未来日のチェック Start")

        Dim dtMain As New DataTable
        Dim dtDb As New DataTable
        ' Counts base rows, not row pairs: the inner loop always stops after its first row, so
        ' each admission record adds at most one.
        Dim HSP_ERR_CNT As Integer = 0  '退院日が次の入院日よりも未来日のチェック
        Dim WK_ROW_CNT As Integer = 0
        Dim PATIENT_NO As String
        Dim HSP_HISTORY_NO As Integer
        Dim OUT_HSP_DT As String
        Dim HSP_DT As String
        Try
            Using db As New clsDB(clsSysMst.ctlConfigData, False)

                ' Base query: each returned row supplies PATIENT_NO, HSP_HISTORY_NO and OUT_HSP_DT
                ' for one admission record.
                setSQL(db, Nothing, Enum_SQLID.SQLID_MTI_HSP_BASE)
                db.execQueryDa(dtMain)
                For Each r_MAIN As DataRow In dtMain.Rows
                    '読込チェック用
                    PATIENT_NO = r_MAIN("PATIENT_NO").ToString
                    ' Assigned from the row without conversion, so a value that can't become an
                    ' Integer, DBNull included, throws here and ends the whole check.
                    HSP_HISTORY_NO = r_MAIN("HSP_HISTORY_NO")
                    '初期化
                    HSP_DT = Nothing
                    ' ToString turns a DBNull into an empty string, which the IsNullOrEmpty test
                    ' below treats as not comparable rather than as an error.
                    OUT_HSP_DT = r_MAIN("OUT_HSP_DT").ToString
                    '処理件数書込
                    WK_ROW_CNT += 1
                    ' Progress text is the check label followed by the running count, for example
                    ' 1234 rows gives "1.2  1,234件目"; the other checks use their own labels 1.7,
                    ' 3.1, 3.2, 4.3 and 4.4.
                    Call showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "1.2" & Space(2) & WK_ROW_CNT.ToString("#,##0") & "件目", Nothing)
                    '再表示
                    sst001frmBase.Refresh()
                    'データ取得
                    dtDb.Clear()
                    ' dtDb is reused for every base row and is cleared just before this, so only
                    ' this row's result is read; the statement is set again and its parameters are
                    ' declared before their values are assigned, the same order used by every
                    ' per-row query here.
                    setSQL(db, Nothing, Enum_SQLID.SQLID_MTI_HSP_CHK2)
                    db.setParamDa("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                    db.setParamDa("@HSP_HISTORY_NO", clsDB.Enum_dbType.INTEGER)
                    db.setValDa("@PATIENT_NO", PATIENT_NO)
                    db.setValDa("@HSP_HISTORY_NO", HSP_HISTORY_NO, False)
                    db.execQueryDa(dtDb)
                    ' Only the first returned row is used; if the query returns no row, the record
                    ' adds no error.
                    For Each r_DB As DataRow In dtDb.Rows
                        HSP_DT = r_DB("HSP_DT").ToString
                        If Not String.IsNullOrEmpty(OUT_HSP_DT) AndAlso _
                           Not String.IsNullOrEmpty(HSP_DT) Then
                            ' Example: discharge on day 10 and the next admission on day 8 counts
                            ' one error; discharge and readmission on the same day does not, since
                            ' the test is strictly greater.
                            If Date.Parse(OUT_HSP_DT) > Date.Parse(HSP_DT) Then
                                HSP_ERR_CNT += 1
                            End If
                        End If
                        Exit For    '次の入院歴レコードは1レコードの想定なので抜ける
                    Next
                Next

            End Using
        Catch ex As Exception
            Throw
        Finally
            clearMsgBar()
            If dtMain IsNot Nothing Then
                dtMain.Dispose()
            End If
            If dtDb IsNot Nothing Then
                dtDb.Dispose()
            End If
            dtMain = Nothing
            dtDb = Nothing
        End Try

        ' The count is returned by assigning to the function name and is reached only when nothing
        ' was thrown.
        GetMTI_HSP_CHK2 = HSP_ERR_CNT

    End Function
#End Region

#Region "■GetMTI_HSP_CHK7－Start■ 入退院歴内の科歴の前後関係チェック"
    ''' <summary>
    ''' GetMTI_HSP_CHK7 = CH_ERR_CNT 入退院歴内の科歴の前後関係チェック
    ''' </summary>
    ''' <returns></returns>
    Private Function GetMTI_HSP_CHK7() As Integer

        log(clsSysMst.logLevel.logNML, "GetMTI_HSP_CHK7", "入退院歴内の科歴の前後関係チェック Start")

        Dim dtMain As New DataTable
        Dim dtDb As New DataTable
        ' Adds at most one per admission record: the first bad pair ends the inner loop for that
        ' record.
        Dim CH_ERR_CNT As Integer = 0  '入退院歴内の科歴の前後関係チェック
        Dim WK_ROW_CNT As Integer = 0
        Dim PATIENT_NO As String

        Dim HSP_HISTORY_NO As Integer
        Dim OLD_END_DT As String
        Dim NEW_START_DT As String
        Dim WK_DATE As Date
        Dim wk_buf As String
        Try
            Using db As New clsDB(clsSysMst.ctlConfigData, False)

                ' Base query: each row supplies the PATIENT_NO and HSP_HISTORY_NO keys of one
                ' admission whose department rows are checked.
                setSQL(db, Nothing, Enum_SQLID.SQLID_MTI_HSP_CHK7_SUB1)
                db.execQueryDa(dtMain)
                For Each r_MAIN As DataRow In dtMain.Rows
                    '読込チェック用
                    PATIENT_NO = r_MAIN("PATIENT_NO")
                    HSP_HISTORY_NO = r_MAIN("HSP_HISTORY_NO")
                    '初期化 
                    NEW_START_DT = Nothing
                    ' OLD_END_DT starts empty for every record, so the first department row is
                    ' never compared; it only supplies the end date for the second.
                    OLD_END_DT = Nothing
                    '処理件数書込
                    WK_ROW_CNT += 1
                    Call showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "1.7" & Space(2) & WK_ROW_CNT.ToString("#,##0") & "件目", Nothing)
                    '再表示
                    sst001frmBase.Refresh()
                    'データ取得
                    dtDb.Clear()
                    ' Fetches the department rows of this admission, with @FIXED_CD declared as a
                    ' string parameter and given 9. Rows are paired in the order the query returns
                    ' them, so that order decides which end date each start date meets.
                    setSQL(db, Nothing, Enum_SQLID.SQLID_MTI_HSP_CHK7_SUB2)
                    db.setParamDa("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                    db.setParamDa("@HSP_HISTORY_NO", clsDB.Enum_dbType.INTEGER)
                    db.setParamDa("@FIXED_CD", clsDB.Enum_dbType.STRING)
                    db.setValDa("@PATIENT_NO", PATIENT_NO)
                    db.setValDa("@HSP_HISTORY_NO", HSP_HISTORY_NO, False)
                    db.setValDa("@FIXED_CD", 9)
                    db.execQueryDa(dtDb)
                    For Each r_DB As DataRow In dtDb.Rows
                        NEW_START_DT = r_DB("START_DT").ToString
                        ' strENV0005 picks how adjoining rows must meet; any value other than "0"
                        ' or "1" skips the comparison but still carries the end date forward.
                        Select Case strENV0005
                            Case "0"    '0:入院日を含まない 
                                If Not String.IsNullOrEmpty(NEW_START_DT) AndAlso _
                                   Not String.IsNullOrEmpty(OLD_END_DT) Then
                                    ' Mode 0 wants the next start on the previous end. Example:
                                    ' previous end on day 5 passes a start on day 5 and counts an
                                    ' error for day 6.
                                    If Date.Parse(NEW_START_DT) <> Date.Parse(OLD_END_DT) Then
                                        CH_ERR_CNT += 1
                                        Exit For    '1件でもエラーがあれば抜ける
                                    End If
                                End If
                            Case "1"    '1:入院日を含む 
                                If Not String.IsNullOrEmpty(NEW_START_DT) AndAlso _
                                   Not String.IsNullOrEmpty(OLD_END_DT) Then
                                    WK_DATE = Date.Parse(NEW_START_DT)
                                    ' The Date is turned into a string and parsed back below;
                                    ' comparisons use the full parsed value, so if the strings
                                    ' carry a time of day, equal dates with different times do not
                                    ' match.
                                    wk_buf = WK_DATE.AddDays(-1)
                                    ' Mode 1 also accepts a start on the day after the previous
                                    ' end. Example: previous end on day 5 passes a start on day 5
                                    ' or 6, while day 4 or day 7 counts an error.
                                    If Date.Parse(NEW_START_DT) <> Date.Parse(OLD_END_DT) AndAlso _
                                       Date.Parse(wk_buf) <> Date.Parse(OLD_END_DT) Then
                                        CH_ERR_CNT += 1
                                        Exit For    '1件でもエラーがあれば抜ける
                                    End If
                                End If
                            Case Else
                                '対象外
                        End Select
                        ' Updated after the comparison for every row, checked or not, so each row
                        ' is compared with the one just before it.
                        OLD_END_DT = r_DB("END_DT").ToString
                    Next
                Next

            End Using
        Catch ex As Exception
            Throw
        Finally
            clearMsgBar()
            If dtMain IsNot Nothing Then
                dtMain.Dispose()
            End If
            If dtDb IsNot Nothing Then
                dtDb.Dispose()
            End If
            dtMain = Nothing
            dtDb = Nothing
        End Try

        GetMTI_HSP_CHK7 = CH_ERR_CNT

    End Function
#End Region
#End Region

#Region "■科歴■"
#Region "■GetMTI_CH_CHK1－Start■ 科歴内の転科元終了日との前後関係チェック"
    ''' <summary>
    ''' GetMTI_CH_CHK1 = CH_ERR_CNT 科歴内の転科元終了日との前後関係チェック
    ''' </summary>
    ''' <returns></returns>
    Private Function GetMTI_CH_CHK1() As Integer

        log(clsSysMst.logLevel.logNML, "GetMTI_CH_CHK1", "科歴内の転科元終了日との前後関係チェック Start")

        Dim dtMain As New DataTable
        Dim dtDb As New DataTable
        ' Adds at most one per department row: either the lookup finds no row or its first row
        ' fails the date test.
        Dim CH_ERR_CNT As Integer = 0   '科歴内の転科元終了日との前後関係チェック
        Dim WK_ROW_CNT As Integer = 0
        Dim PATIENT_NO As String
        Dim HSP_HISTORY_NO As Integer
        Dim CH_NO As Integer
        Dim START_DT As String
        Dim OLD_END_DT As String
        Dim WK_DATE As Date
        Dim wk_buf As String

        Try
            Using db As New clsDB(clsSysMst.ctlConfigData, False)

                ' Base query: each row supplies one department row's keys and its START_DT.
                setSQL(db, Nothing, Enum_SQLID.SQLID_MTI_CH_CHK1_SUB1)
                db.execQueryDa(dtMain)
                For Each r_MAIN As DataRow In dtMain.Rows
                    '読込チェック用
                    PATIENT_NO = r_MAIN("PATIENT_NO")
                    HSP_HISTORY_NO = r_MAIN("HSP_HISTORY_NO")
                    CH_NO = r_MAIN("CH_NO")
                    '初期化
                    START_DT = r_MAIN("START_DT").ToString
                    OLD_END_DT = Nothing
                    '処理件数書込
                    WK_ROW_CNT += 1
                    Call showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "3.1" & Space(2) & WK_ROW_CNT.ToString("#,##0") & "件目", Nothing)
                    '再表示
                    sst001frmBase.Refresh()
                    'データ取得
                    dtDb.Clear()
                    ' Fetches the row whose END_DT this START_DT must meet, keyed by patient,
                    ' admission history number and CH_NO.
                    setSQL(db, Nothing, Enum_SQLID.SQLID_MTI_CH_CHK1_SUB2)
                    db.setParamDa("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                    db.setParamDa("@HSP_HISTORY_NO", clsDB.Enum_dbType.INTEGER)
                    db.setParamDa("@CH_NO", clsDB.Enum_dbType.INTEGER)
                    db.setValDa("@PATIENT_NO", PATIENT_NO)
                    db.setValDa("@HSP_HISTORY_NO", HSP_HISTORY_NO, False)
                    db.setValDa("@CH_NO", CH_NO, False)
                    db.execQueryDa(dtDb)
                    ' An empty result counts as an error whatever strENV0005 holds, unlike an
                    ' empty date below, which passes.
                    If dtDb.Rows.Count = 0 Then
                        CH_ERR_CNT += 1
                    Else
                        For Each r_DB As DataRow In dtDb.Rows
                            OLD_END_DT = r_DB("END_DT").ToString
                            ' Same rules as the admission check above: mode 0 wants START_DT equal
                            ' to OLD_END_DT, mode 1 also accepts OLD_END_DT on the day before
                            ' START_DT, and other values pass.
                            Select Case strENV0005
                                Case "0"    '0:入院日を含まない 
                                    If Not String.IsNullOrEmpty(START_DT) AndAlso _
                                       Not String.IsNullOrEmpty(OLD_END_DT) Then
                                        If Date.Parse(START_DT) <> Date.Parse(OLD_END_DT) Then
                                            CH_ERR_CNT += 1
                                        End If
                                    End If
                                Case "1"    '1:入院日を含む 
                                    If Not String.IsNullOrEmpty(START_DT) AndAlso _
                                       Not String.IsNullOrEmpty(OLD_END_DT) Then
                                        WK_DATE = Date.Parse(START_DT)
                                        wk_buf = WK_DATE.AddDays(-1)
                                        If Date.Parse(START_DT) <> Date.Parse(OLD_END_DT) AndAlso _
                                           Date.Parse(wk_buf) <> Date.Parse(OLD_END_DT) Then
                                            CH_ERR_CNT += 1
                                        End If
                                    End If
                                Case Else
                                    '対象外
                            End Select
                            ' Only the first returned row is checked.
                            Exit For
                        Next
                    End If
                Next

            End Using
        Catch ex As Exception
            Throw
        Finally
            clearMsgBar()
            If dtMain IsNot Nothing Then
                dtMain.Dispose()
            End If
            If dtDb IsNot Nothing Then
                dtDb.Dispose()
            End If
            dtMain = Nothing
            dtDb = Nothing
        End Try

        GetMTI_CH_CHK1 = CH_ERR_CNT

    End Function
#End Region

#Region "■GetMTI_CH_CHK2－Start■ 科歴内の転科先開始日との前後関係チェック"
    ''' <summary>
    ''' GetMTI_CH_CHK2 = CH_ERR_CNT 科歴内の転科先開始日との前後関係チェック
    ''' </summary>
    ''' <returns></returns>
    Private Function GetMTI_CH_CHK2() As Integer

        log(clsSysMst.logLevel.logNML, "GetMTI_CH_CHK2", "科歴内の転科先開始日との前後関係チェック Start")

        Dim dtMain As New DataTable
        Dim dtDb As New DataTable
        ' Mirrors the previous check: this row's END_DT is compared with the START_DT the lookup
        ' returns, and each base row adds at most one.
        Dim CH_ERR_CNT As Integer = 0   '科歴内の転科先開始日との前後関係チェック
        Dim WK_ROW_CNT As Integer = 0
        Dim PATIENT_NO As String
        Dim HSP_HISTORY_NO As Integer
        Dim CH_NO As Integer
        Dim END_DT As String
        Dim OLD_START_DT As String
        Dim WK_DATE As Date
        Dim wk_buf As String

        Try
            Using db As New clsDB(clsSysMst.ctlConfigData, False)

                setSQL(db, Nothing, Enum_SQLID.SQLID_MTI_CH_CHK2_SUB1)
                db.execQueryDa(dtMain)
                For Each r_MAIN As DataRow In dtMain.Rows
                    '読込チェック用
                    PATIENT_NO = r_MAIN("PATIENT_NO")
                    HSP_HISTORY_NO = r_MAIN("HSP_HISTORY_NO")
                    CH_NO = r_MAIN("CH_NO")
                    '初期化
                    OLD_START_DT = Nothing
                    ' A DBNull END_DT becomes an empty string and then passes the date test.
                    END_DT = r_MAIN("END_DT").ToString
                    '処理件数書込
                    WK_ROW_CNT += 1
                    Call showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "3.2" & Space(2) & WK_ROW_CNT.ToString("#,##0") & "件目", Nothing)
                    '再表示
                    sst001frmBase.Refresh()
                    'データ取得
                    dtDb.Clear()
                    setSQL(db, Nothing, Enum_SQLID.SQLID_MTI_CH_CHK2_SUB2)
                    db.setParamDa("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                    db.setParamDa("@HSP_HISTORY_NO", clsDB.Enum_dbType.INTEGER)
                    db.setParamDa("@CH_NO", clsDB.Enum_dbType.INTEGER)
                    db.setValDa("@PATIENT_NO", PATIENT_NO)
                    db.setValDa("@HSP_HISTORY_NO", HSP_HISTORY_NO, False)
                    db.setValDa("@CH_NO", CH_NO, False)
                    db.execQueryDa(dtDb)
                    ' No row found counts as an error in every mode.
                    If dtDb.Rows.Count = 0 Then
                        CH_ERR_CNT += 1
                    Else
                        For Each r_DB As DataRow In dtDb.Rows
                            OLD_START_DT = r_DB("START_DT").ToString
                            Select Case strENV0005
                                Case "0"    '0:入院日を含まない 
                                    If Not String.IsNullOrEmpty(OLD_START_DT) AndAlso _
                                       Not String.IsNullOrEmpty(END_DT) Then
                                        If Date.Parse(OLD_START_DT) <> Date.Parse(END_DT) Then
                                            CH_ERR_CNT += 1
                                        End If
                                    End If
                                Case "1"    '1:入院日を含む 
                                    If Not String.IsNullOrEmpty(OLD_START_DT) AndAlso _
                                       Not String.IsNullOrEmpty(END_DT) Then
                                        WK_DATE = Date.Parse(END_DT)
                                        ' Mode 1 here shifts forward: START_DT may equal END_DT or
                                        ' END_DT plus one day. Example: END_DT on day 5 accepts a
                                        ' start on day 5 or 6; day 4 or day 7 counts an error.
                                        wk_buf = WK_DATE.AddDays(1)
                                        If Date.Parse(OLD_START_DT) <> Date.Parse(END_DT) AndAlso _
                                           Date.Parse(OLD_START_DT) <> Date.Parse(wk_buf) Then
                                            CH_ERR_CNT += 1
                                        End If
                                    End If
                                Case Else
                                    '対象外
                            End Select
                            ' Only the first returned row is checked.
                            Exit For
                        Next
                    End If
                Next

            End Using
        Catch ex As Exception
            Throw
        Finally
            clearMsgBar()
            If dtMain IsNot Nothing Then
                dtMain.Dispose()
            End If
            If dtDb IsNot Nothing Then
                dtDb.Dispose()
            End If
            dtMain = Nothing
            dtDb = Nothing
        End Try

        GetMTI_CH_CHK2 = CH_ERR_CNT

    End Function
#End Region
#End Region

#Region "■手術歴■"

#Region "■GetMTI_OPE_CHK3－Start■ 術前日数が違っている、又はﾏｲﾅｽ(固定コード2が1or2)のチェック"
    ''' <summary>
    ''' GetMTI_OPE_CHK3 = OPE_ERR_CNT 術前日数が違っている、又はﾏｲﾅｽ(固定コード2が1or2)のチェック
    ''' </summary>
    ''' <returns></returns>
    Private Function GetMTI_OPE_CHK3() As Integer

        log(clsSysMst.logLevel.logNML, "GetMTI_OPE_CHK3", "術前日数が違っている、又はﾏｲﾅｽ(固定コード2が1or2)のチェック Start")

        Dim dtMain As New DataTable
        Dim dtDb As New DataTable
        ' At most one per base row: the first surgery row that fails stops the inner loop.
        Dim OPE_ERR_CNT As Integer = 0  '術前日数が違っている、又はﾏｲﾅｽ(固定コード2が1or2)のチェック
        Dim WK_ROW_CNT As Integer = 0
        Dim OPE_DAYS As Integer

        Dim PATIENT_NO As String            '患者番号
        Dim HSP_HISTORY_NO As Integer       '入退院内連番
        Dim CH_NO As String                 '科歴SEQ
        Dim HSP_DT As String                '入院日時

        Dim OPE_DT As String                '診療日  
        Dim PRE_OPE_DAYS As String          '術前期間日数

        Try
            Using db As New clsDB(clsSysMst.ctlConfigData, False)
                ' Same base query as the post-surgery check; each row gives the department keys
                ' and the admission date HSP_DT.
                setSQL(db, Nothing, Enum_SQLID.SQLID_GET_BASE)
                db.execQueryDa(dtMain)
                For Each r_MAIN As DataRow In dtMain.Rows
                    '読込チェック用
                    PATIENT_NO = r_MAIN("PATIENT_NO").ToString
                    HSP_HISTORY_NO = r_MAIN("HSP_HISTORY_NO")
                    ' Kept as text so an empty value can be detected; such rows are skipped below
                    ' without running the per-row query.
                    CH_NO = r_MAIN("CH_NO").ToString
                    '初期化
                    HSP_DT = r_MAIN("HSP_DT").ToString
                    '処理件数書込
                    WK_ROW_CNT += 1
                    Call showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "4.3" & Space(2) & WK_ROW_CNT.ToString("#,##0") & "件目", Nothing)
                    '再表示
                    sst001frmBase.Refresh()
                    '科歴跨りは対象外
                    If Not String.IsNullOrEmpty(CH_NO) Then
                        'データ取得
                        dtDb.Clear()
                        setSQL(db, Nothing, Enum_SQLID.SQLID_MTI_OPE_CHK3_CHK4)
                        db.setParamDa("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                        db.setParamDa("@HSP_HISTORY_NO", clsDB.Enum_dbType.INTEGER)
                        db.setParamDa("@CH_NO", clsDB.Enum_dbType.INTEGER)
                        db.setValDa("@PATIENT_NO", PATIENT_NO)
                        db.setValDa("@HSP_HISTORY_NO", HSP_HISTORY_NO, False)
                        ' CInt runs only after the empty test above; text that isn't a number
                        ' would throw here.
                        db.setValDa("@CH_NO", CInt(CH_NO), False)
                        db.execQueryDa(dtDb)
                        For Each r_DB As DataRow In dtDb.Rows
                            OPE_DT = r_DB("OPE_DT").ToString
                            PRE_OPE_DAYS = r_DB("PRE_OPE_DAYS").ToString
                            OPE_DAYS = 0
                            If Not String.IsNullOrEmpty(HSP_DT) AndAlso _
                               Not String.IsNullOrEmpty(OPE_DT) AndAlso _
                               Not String.IsNullOrEmpty(PRE_OPE_DAYS) Then
                                Select Case strENV0078
                                    Case "0"    '0:手術日を含む
                                        ' DateDiff by Day counts calendar-day boundaries and
                                        ' ignores time of day. Example: admission on day 1 and
                                        ' surgery on day 4 gives 3 in mode 0 and 2 in mode 1;
                                        ' surgery on the admission day gives -1 in mode 1.
                                        OPE_DAYS = DateDiff(DateInterval.Day, Date.Parse(HSP_DT), Date.Parse(OPE_DT))
                                    Case "1"    '1:手術日を含まない
                                        OPE_DAYS = DateDiff(DateInterval.Day, Date.Parse(HSP_DT).AddDays(1), Date.Parse(OPE_DT))
                                    ' Any other strENV0078 leaves OPE_DAYS at 0, so only a stored
                                    ' 0 passes.
                                    Case Else
                                End Select
                            Else
                                OPE_DAYS = 0
                                ' When a date or the stored count is missing, both sides become 0
                                ' and the row passes; the Integer 0 is stored in the String as
                                ' "0".
                                PRE_OPE_DAYS = 0
                            End If
                            ' A row passes only if the stored days equal the computed days and are
                            ' at least -1, which admits the same-day case of mode 1; a smaller
                            ' stored value fails even when it matches. CInt throws on text that
                            ' isn't a number.
                            If CInt(PRE_OPE_DAYS) >= -1 AndAlso CInt(PRE_OPE_DAYS) = OPE_DAYS Then
                            Else
                                OPE_ERR_CNT += 1
                                Exit For    '1件でもエラーがあれば抜ける
                            End If
                        Next
                    End If
                Next

            End Using
        Catch ex As Exception
            Throw
        Finally
            clearMsgBar()
            If dtMain IsNot Nothing Then
                dtMain.Dispose()
            End If
            If dtDb IsNot Nothing Then
                dtDb.Dispose()
            End If
            dtMain = Nothing
            dtDb = Nothing
        End Try

        GetMTI_OPE_CHK3 = OPE_ERR_CNT

    End Function
#End Region

#Region "■GetMTI_OPE_CHK4－Start■ 術後日数が違っている、又はﾏｲﾅｽ(固定コード2が1or2)のチェック"
    ''' <summary>
    ''' GetMTI_OPE_CHK4 = OPE_ERR_CNT 術後日数が違っている、又はﾏｲﾅｽ(固定コード2が1or2)のチェック
    ''' </summary>
    ''' <returns></returns>
    Private Function GetMTI_OPE_CHK4() As Integer

        log(clsSysMst.logLevel.logNML, "GetMTI_OPE_CHK4", "術後日数が違っている、又はﾏｲﾅｽ(固定コード2が1or2)のチェック Start")

        Dim dtMain As New DataTable
        Dim dtDb As New DataTable
        ' At most one per base row, as in the pre-surgery check.
        Dim OPE_ERR_CNT As Integer = 0  '術後日数が違っている、又はﾏｲﾅｽ(固定コード2が1or2)のチェック
        Dim WK_ROW_CNT As Integer = 0
        Dim OPE_DAYS As Integer

        Dim PATIENT_NO As String            '患者番号
        Dim HSP_HISTORY_NO As Integer       '入退院内連番
        Dim CH_NO As String                 '科歴SEQ
        Dim OUT_HSP_DT As String            '退院日時

        Dim OPE_DT As String                '診療日  
        Dim END_DT As String                '診療終了日  
        Dim AFTER_OPE_DAYS As String        '術後期間日数

        Try
            Using db As New clsDB(clsSysMst.ctlConfigData, False)
                ' Same base query as the pre-surgery check; here the discharge date OUT_HSP_DT is
                ' the end point.
                setSQL(db, Nothing, Enum_SQLID.SQLID_GET_BASE)
                db.execQueryDa(dtMain)
                For Each r_MAIN As DataRow In dtMain.Rows
                    '読込チェック用
                    PATIENT_NO = r_MAIN("PATIENT_NO").ToString
                    HSP_HISTORY_NO = r_MAIN("HSP_HISTORY_NO")
                    CH_NO = r_MAIN("CH_NO").ToString
                    '初期化
                    OUT_HSP_DT = r_MAIN("OUT_HSP_DT").ToString
                    '処理件数書込
                    WK_ROW_CNT += 1
                    Call showMsgBar("I0015", frmBase.Enum_MsgIcon.ProgressBar, "4.4" & Space(2) & WK_ROW_CNT.ToString("#,##0") & "件目", Nothing)
                    '再表示
                    sst001frmBase.Refresh()
                    '科歴跨りは対象外
                    If Not String.IsNullOrEmpty(CH_NO) Then
                        'データ取得
                        dtDb.Clear()
                        ' Reuses the pre-surgery query to fetch this department's surgery rows.
                        setSQL(db, Nothing, Enum_SQLID.SQLID_MTI_OPE_CHK3_CHK4)
                        db.setParamDa("@PATIENT_NO", clsDB.Enum_dbType.STRING)
                        db.setParamDa("@HSP_HISTORY_NO", clsDB.Enum_dbType.INTEGER)
                        db.setParamDa("@CH_NO", clsDB.Enum_dbType.INTEGER)
                        db.setValDa("@PATIENT_NO", PATIENT_NO)
                        db.setValDa("@HSP_HISTORY_NO", HSP_HISTORY_NO, False)
                        db.setValDa("@CH_NO", CInt(CH_NO), False)
                        db.execQueryDa(dtDb)
                        For Each r_DB As DataRow In dtDb.Rows
                            OPE_DT = r_DB("OPE_DT").ToString
                            END_DT = r_DB("END_DT").ToString
                            AFTER_OPE_DAYS = r_DB("AFTER_OPE_DAYS").ToString
                            OPE_DAYS = 0
                            ' A row is measured only when the discharge date, the stored count and
                            ' at least one of OPE_DT and END_DT are present.
                            If Not String.IsNullOrEmpty(OUT_HSP_DT) AndAlso _
                               (Not String.IsNullOrEmpty(OPE_DT) OrElse Not String.IsNullOrEmpty(END_DT)) AndAlso _
                               Not String.IsNullOrEmpty(AFTER_OPE_DAYS) Then
                                ' END_DT, when present, is the start point, otherwise OPE_DT.
                                ' Example: END_DT on day 10 and discharge on day 15 gives 5, or 6
                                ' when strENV0079 is "1".
                                If String.IsNullOrEmpty(END_DT) Then
                                    OPE_DAYS = DateDiff(DateInterval.Day, Date.Parse(OPE_DT), Date.Parse(OUT_HSP_DT))
                                Else
                                    OPE_DAYS = DateDiff(DateInterval.Day, Date.Parse(END_DT), Date.Parse(OUT_HSP_DT))
                                End If
                                Select Case strENV0079
                                    Case "0"    '0:退院日を含まない
                                    Case "1"    '1:退院日を含む
                                        OPE_DAYS += 1
                                    ' Any other strENV0079 keeps the plain day difference.
                                    Case Else
                                End Select
                            Else
                                OPE_DAYS = 0
                                ' Missing data sets both sides to 0, so the row passes.
                                AFTER_OPE_DAYS = 0
                            End If
                            ' Passes only when the stored days are not negative and equal the
                            ' computed days. A discharge before the start point gives a negative
                            ' count, which fails in mode 0, and in mode 1 fails once it is two or
                            ' more days before.
                            If CInt(AFTER_OPE_DAYS) >= 0 AndAlso CInt(AFTER_OPE_DAYS) = OPE_DAYS Then
                            Else
                                OPE_ERR_CNT += 1
                                Exit For    '1件でもエラーがあれば抜ける
                            End If
                        Next
                    End If
                Next

            End Using
        Catch ex As Exception
            Throw
        Finally
            clearMsgBar()
            If dtMain IsNot Nothing Then
                dtMain.Dispose()
            End If
            If dtDb IsNot Nothing Then
                dtDb.Dispose()
            End If
            dtMain = Nothing
            dtDb = Nothing
        End Try

        GetMTI_OPE_CHK4 = OPE_ERR_CNT

    End Function
#End Region

#End Region

End Class

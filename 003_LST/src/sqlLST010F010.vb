' SQL text, column names and parameter names for the loan statistics, kept as constants. They
' cover aggregate counts of unreturned lendings, staff workload counts, a detail listing whose
' ordering is substituted in, and reads and writes of the statistics definition master. The itm
' names match the column aliases the queries return, and the prm names match the @ placeholders
' inside them, so code that reads results or binds parameters must keep both in step. The queries
' use SQL Server syntax: CONVERT styles, ROW_NUMBER and table hints.
Option Explicit On


Public NotInheritable Class sqlLST010F010

    '貸出台帳別・貸出目的別集計Sql文
    '貸出台帳別・貸出目的別集計項目名
    Public Const itmSTAFFDIV_CD As String = "STAFFDIV_CD"
    ''' <summary>
    ''' Together with STAFFDIV_CD above, these are the key columns of the aggregate queries below.
    ''' Each aggregate row carries two of them plus COUNT: STAFFDIV_CD, LENDAIM_CD and COUNT from
    ''' sqlSel_L_DivByPurpose, or MNGITEM_CD, STAFF_CD and COUNT from the staff workload queries.
    ''' </summary>
    Public Const itmLENDAIM_CD As String = "LENDAIM_CD"
    Public Const itmISSUE_DT_YM As String = "ISSUE_DT_YM"
    Public Const itmBORROWER_CD As String = "BORROWER_CD"
    Public Const itmMNGITEM_CD As String = "MNGITEM_CD"
    Public Const itmSTAFF_CD As String = "STAFF_CD"

    '貸出台帳別・貸出目的別集計集計項目名
    Public Const itmCOUNT As String = "COUNT"

    '貸出台帳別詳細連番
    Public Const itmSEQ As String = "SEQ"
    ''' <summary>
    ''' Column aliases of sqlSelCSV in the order it selects them after SEQ. MNGITEM_CD, BORROWER_CD,
    ''' LENDAIM_CD, ISSUE_DT_YM and STAFFDIV_CD are also returned by it but are declared above,
    ''' where the aggregate queries share them.
    ''' </summary>
    Public Const itmPATIENT_NO As String = "PATIENT_NO"
    Public Const itmMNGITEM_NM As String = "MNGITEM_NM"
    Public Const itmDIV1_CD As String = "DIV1_CD"
    Public Const itmDIV1_NM As String = "DIV1_NM"
    Public Const itmDIV2_CD As String = "DIV2_CD"
    Public Const itmDIV2_NM As String = "DIV2_NM"
    Public Const itmBYOREKI_NO As String = "BYOREKI_NO"
    Public Const itmSLIP_CD As String = "SLIP_CD"
    ''' <summary>
    ''' sqlSelCSV returns this and the three date columns below as style 111 text (yyyy/mm/dd), not
    ''' as date values, and as an empty string when the column is NULL.
    ''' </summary>
    Public Const itmISSUE_DT As String = "ISSUE_DT"
    Public Const itmEXPECTBACK_DT As String = "EXPECTBACK_DT"
    Public Const itmURGEDBACK_DT As String = "URGEDBACK_DT"
    Public Const itmBACK_DT As String = "BACK_DT"
    Public Const itmTAKER_CD As String = "TAKER_CD"
    Public Const itmLENDAIM_NM As String = "LENDAIM_NM"
    Public Const itmLENDAIM_RNM As String = "LENDAIM_RNM"
    ''' <summary>
    ''' Display form of the month: sqlSelCSV takes style 111 text (yyyy/mm/dd) and keeps 7
    ''' characters, giving yyyy/mm beside the yyyymm ISSUE_DT_YM key; it is empty when ISSUE_DT is
    ''' NULL.
    ''' </summary>
    Public Const itmISSUE_DT_YM_NM As String = "ISSUE_DT_YM_NM"
    Public Const itmSTAFFDIV_NM As String = "STAFFDIV_NM"
    Public Const itmSTAFF_NM As String = "STAFF_NM"

    Public Const itmBORROWER_NM As String = "BORROWER_NM"

    '貸出台帳別・貸出目的別集計パラメータ条件項目
    Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
    ''' <summary>
    ''' Placeholders shared by the lending queries: one management item, and an issue-date range
    ''' whose bounds are both inclusive (&gt;= and &lt;=).
    ''' </summary>
    Public Const prmISSUE_DT_From As String = "@ISSUE_DT_FROM"
    Public Const prmISSUE_DT_To As String = "@ISSUE_DT_TO"

    '取扱件数集計パラメータ条件項目
    Public Const prmBASE_DT_From As String = "@BASE_DT_FROM"
    ''' <summary>
    ''' Range for the three staff workload queries, each applying it inclusively to a different
    ''' column. New registrations use the first receiving date and are counted per recipient,
    ''' lendings use the issue date per lending clerk, and returns use the return date per return
    ''' clerk. Each aliases its staff column as STAFF_CD, so the three results share the columns
    ''' MNGITEM_CD, STAFF_CD and COUNT. Unlike the loan queries, they do not require BACK_DT to be
    ''' NULL.
    ''' </summary>
    Public Const prmBASE_DT_To As String = "@BASE_DT_TO"

    '項目名変更時（集計選択画面）
    Public Const itmMNGITEM_RNM As String = "MNGITEM_RNM"
    ''' <summary>
    ''' DSPORDER is also the alias that the definition selects give to their display-order text.
    ''' </summary>
    Public Const itmDSPORDER As String = "DSPORDER"

    ''' <summary>
    ''' Condition with a leading space so it can be appended to an existing WHERE clause; it is the
    ''' same unreturned-only filter written into the lending queries below.
    ''' </summary>
    Public Const sqlBack_Dt_Null As String = " AND A.BACK_DT IS NULL"

    '最終貸出日別の品質管理台帳（管理項目毎の最終貸出の取扱件数）
    Public Const sqlSel_L_DivByPurpose As String = "SELECT  XTM.STAFFDIV_CD,A.LENDAIM_CD, COUNT(A.PATIENT_NO) AS COUNT" _
                                                   & " FROM LTI_LENDINFO A" _
                                                      & " LEFT JOIN XTM_STAFF XTM" _
                                                          & " ON A.BORROWER_CD = XTM.STAFF_CD" _
                                                       & " WHERE A.MNGITEM_CD = @MNGITEM_CD" _
                                                         & " AND A.ISSUE_DT >= @ISSUE_DT_FROM" _
                                                         & " AND A.ISSUE_DT <= @ISSUE_DT_TO" _
                                                         & " AND A.BACK_DT IS NULL " _
                                                       & " GROUP BY XTM.STAFFDIV_CD,A.LENDAIM_CD "

    ''' <summary>
    ''' Like sqlSel_L_DivByPurpose above, which counts per borrower staff division and lending
    ''' purpose, only lendings with BACK_DT NULL and an issue date in range are counted. In
    ''' sqlSel_L_DivByPurpose, a borrower missing from XTM_STAFF falls into a NULL division through
    ''' the LEFT JOIN. Here the inner select first makes a month key: style 112 gives yyyymmdd text
    ''' and LEFT(…,6) keeps yyyymm, so all issues in one month share a group per lending purpose.
    ''' COUNT(PATIENT_NO) skips rows whose PATIENT_NO is NULL.
    ''' </summary>
    Public Const sqlSel_L_PurposeByMonth As String = "SELECT  LTI_SEL.LENDAIM_CD,LTI_SEL.ISSUE_DT_YM, COUNT(LTI_SEL.PATIENT_NO) AS COUNT" _
                                                   & " FROM (SELECT  A.PATIENT_NO ,A.LENDAIM_CD" _
                                                       & " ,CASE WHEN A.ISSUE_DT IS NULL THEN ''" _
                                                            & " ELSE LEFT(CONVERT(VARCHAR,A.ISSUE_DT,112),6)" _
                                                             & " END AS ISSUE_DT_YM " _
                                                             & " FROM LTI_LENDINFO A " _
                                                                  & " WHERE A.MNGITEM_CD = @MNGITEM_CD" _
                                                                    & " AND A.ISSUE_DT >= @ISSUE_DT_FROM" _
                                                                    & " AND A.ISSUE_DT <= @ISSUE_DT_TO" _
                                                                    & " AND A.BACK_DT IS NULL ) LTI_SEL " _
                                                           & " GROUP BY LTI_SEL.LENDAIM_CD,LTI_SEL.ISSUE_DT_YM"

    ''' <summary>
    ''' Filters and buckets by month inside the subquery before joining XTM_STAFF on the borrower.
    ''' Every borrower without a staff row therefore lands in one NULL STAFFDIV_CD group for each
    ''' month.
    ''' </summary>
    Public Const sqlSel_U_DivByMonth As String = "SELECT  XTM.STAFFDIV_CD,LTI_SEL.ISSUE_DT_YM, COUNT(LTI_SEL.PATIENT_NO) AS COUNT" _
                                                   & " FROM (SELECT  A.PATIENT_NO ,A.BORROWER_CD" _
                                                       & " ,CASE WHEN A.ISSUE_DT IS NULL THEN ''" _
                                                            & " ELSE LEFT(CONVERT(VARCHAR,A.ISSUE_DT,112),6)" _
                                                             & " END AS ISSUE_DT_YM" _
                                                             & " FROM LTI_LENDINFO A" _
                                                                  & " WHERE A.MNGITEM_CD = @MNGITEM_CD" _
                                                                    & " AND A.ISSUE_DT >= @ISSUE_DT_FROM" _
                                                                    & " AND A.ISSUE_DT <= @ISSUE_DT_TO" _
                                                                    & " AND A.BACK_DT IS NULL ) LTI_SEL" _
                                                           & " LEFT JOIN XTM_STAFF XTM" _
                                                           & " ON LTI_SEL.BORROWER_CD = XTM.STAFF_CD" _
                                                           & " GROUP BY XTM.STAFFDIV_CD,LTI_SEL.ISSUE_DT_YM"


    ''' <summary>
    ''' Same month bucketing, grouped by the borrower code itself with no staff join, so borrowers
    ''' unknown to XTM_STAFF still get groups of their own.
    ''' </summary>
    Public Const sqlSel_U_BorrowerByMonth As String = "SELECT  LTI_SEL.BORROWER_CD,LTI_SEL.ISSUE_DT_YM, COUNT(LTI_SEL.PATIENT_NO) AS COUNT" _
                                                   & " FROM (SELECT  A.PATIENT_NO ,A.BORROWER_CD" _
                                                       & " ,CASE WHEN A.ISSUE_DT IS NULL THEN ''" _
                                                            & " ELSE LEFT(CONVERT(VARCHAR,A.ISSUE_DT,112),6)" _
                                                             & " END AS ISSUE_DT_YM" _
                                                             & " FROM LTI_LENDINFO A" _
                                                                  & " WHERE A.MNGITEM_CD = @MNGITEM_CD" _
                                                                    & " AND A.ISSUE_DT >= @ISSUE_DT_FROM" _
                                                                    & " AND A.ISSUE_DT <= @ISSUE_DT_TO" _
                                                                    & " AND A.BACK_DT IS NULL ) LTI_SEL" _
                                                           & " GROUP BY LTI_SEL.BORROWER_CD,LTI_SEL.ISSUE_DT_YM"

    '管理項目-業務従事者台帳（管理項目毎の新規登録件数）　
    Public Const sqlSel_Stat_OnBusiness_Add As String = "SELECT  A.MNGITEM_CD,A.RECIPIENT_CD AS STAFF_CD ,COUNT(MNGITEM_CD) AS COUNT" _
                                                        & " FROM LTI_MNGITEMINFO A " _
                                                        & " WHERE  A.FIRSTRECEIVING_DT >= @BASE_DT_FROM" _
                                                        & " AND A.FIRSTRECEIVING_DT <= @BASE_DT_TO" _
                                                        & " GROUP BY A.MNGITEM_CD,A.RECIPIENT_CD "

    '管理項目-業務従事者台帳（管理項目毎の貸出件数）
    Public Const sqlSel_Stat_OnBusiness_Lend As String = "SELECT  A.MNGITEM_CD,A.LENDCLERK_CD AS STAFF_CD ,COUNT(MNGITEM_CD) AS COUNT" _
                                                        & " FROM LTI_LENDINFO A " _
                                                        & " WHERE  A.ISSUE_DT >= @BASE_DT_FROM" _
                                                        & " AND A.ISSUE_DT <= @BASE_DT_TO" _
                                                        & " GROUP BY A.MNGITEM_CD,A.LENDCLERK_CD"

    '管理項目-業務従事者台帳（管理項目毎の返却件数）
    Public Const sqlSel_Stat_OnBusiness_Return As String = "SELECT  A.MNGITEM_CD,A.BACKCLERK_CD AS STAFF_CD ,COUNT(MNGITEM_CD) AS COUNT" _
                                                         & " FROM LTI_LENDINFO A " _
                                                         & " WHERE  A.BACK_DT >= @BASE_DT_FROM" _
                                                         & " AND A.BACK_DT <= @BASE_DT_TO" _
                                                         & " GROUP BY A.MNGITEM_CD,A.BACKCLERK_CD"


    '貸出台帳別標準版CSV出力
    Public Const sqlSelCSV As String = "SELECT " _
                                        & " ROW_NUMBER() OVER ( ORDER BY orderKey )" _
                                        & " AS SEQ" _
                                        & " ,B.PATIENT_NO" _
                                        & " ,B.MNGITEM_CD" _
                                        & " ,F.MNGITEM_NM" _
                                        & " ,B.DIV1_CD" _
                                        & " ,C.DIV1_NM" _
                                        & " ,B.DIV2_CD" _
                                        & " ,D.DIV2_NM" _
                                        & " ,B.BYOREKI_NO" _
                                        & " ,A.SLIP_CD" _
                                        & " ,CASE WHEN A.ISSUE_DT IS NULL" _
                                            & " THEN '' " _
                                            & " ELSE CONVERT(VARCHAR,A.ISSUE_DT,111) " _
                                            & " END AS ISSUE_DT" _
                                        & " ,CASE WHEN A.EXPECTBACK_DT IS NULL" _
                                            & " THEN '' " _
                                            & " ELSE CONVERT(VARCHAR,A.EXPECTBACK_DT,111) " _
                                            & " END AS EXPECTBACK_DT" _
                                        & " ,CASE WHEN A.URGEDBACK_DT IS NULL" _
                                            & " THEN '' " _
                                            & " ELSE CONVERT(VARCHAR,A.URGEDBACK_DT,111) " _
                                            & " END AS URGEDBACK_DT" _
                                        & " ,CASE WHEN A.BACK_DT IS NULL" _
                                            & " THEN '' " _
                                            & " ELSE CONVERT(VARCHAR,A.BACK_DT,111) " _
                                            & " END AS BACK_DT" _
                                        & " ,A.BORROWER_CD" _
                                        & " ,A.TAKER_CD" _
                                        & " ,A.LENDAIM_CD" _
                                        & " ,E.LENDAIM_NM" _
                                        & " ,E.LENDAIM_RNM" _
                                        & " ,CASE WHEN A.ISSUE_DT IS NULL" _
                                               & " THEN '' " _
                                               & " ELSE LEFT(CONVERT(VARCHAR,A.ISSUE_DT,112),6) " _
                                               & " END AS ISSUE_DT_YM" _
                                        & " ,CASE WHEN A.ISSUE_DT IS NULL" _
                                               & " THEN '' " _
                                               & " ELSE LEFT(CONVERT(VARCHAR,A.ISSUE_DT,111),7) " _
                                               & " END AS ISSUE_DT_YM_NM" _
                                        & " ,H.STAFFDIV_CD" _
                                        & " ,H.STAFFDIV_NM" _
                                        & " ,G.STAFF_NM" _
                                        & " ,A.BORROWER_NM" _
                                    & " FROM LTI_LENDINFO A" _
                                   & " INNER JOIN LTI_MNGITEMINFO B" _
                                      & " ON A.PATIENT_NO = B.PATIENT_NO" _
                                      & " AND A.MNGITEM_CD = B.MNGITEM_CD" _
                                      & " AND A.SERIAL_NO = B.SERIAL_NO" _
                                    & " LEFT JOIN LTM_DIV1 C" _
                                      & " ON A.MNGITEM_CD = C.MNGITEM_CD" _
                                      & " AND B.DIV1_CD = C.DIV1_CD" _
                                    & " LEFT JOIN LTM_DIV2 D" _
                                      & " ON A.MNGITEM_CD = D.MNGITEM_CD" _
                                      & " AND B.DIV2_CD = D.DIV2_CD" _
                                    & " LEFT JOIN LTM_LENDAIM E" _
                                      & " ON A.LENDAIM_CD = E.LENDAIM_CD" _
                                    & " LEFT JOIN LTM_MNGITEM F" _
                                      & " ON A.MNGITEM_CD = F.MNGITEM_CD" _
                                    & " LEFT JOIN XTM_STAFF G" _
                                      & " ON A.BORROWER_CD = G.STAFF_CD" _
                                    & " LEFT JOIN XTM_STAFFDIV H" _
                                      & " ON G.STAFFDIV_CD = H.STAFFDIV_CD" _
                                    & " WHERE A.MNGITEM_CD = @MNGITEM_CD" _
                                      & " AND A.ISSUE_DT >= @ISSUE_DT_FROM" _
                                      & " AND A.ISSUE_DT <= @ISSUE_DT_TO" _
                                      & " AND A.BACK_DT IS NULL" _
                                    & " ORDER BY orderKey"

    ''' <summary>
    ''' sqlSelCSV, the detail listing of unreturned lendings, holds this text twice: inside
    ''' ROW_NUMBER() OVER ( ORDER BY orderKey ) and as its final clause. Substituting it with one of
    ''' the sqlOrder clauses below sets both at once, so SEQ numbers the rows 1, 2, 3 … in the same
    ''' order they are returned. For example, with sqlOrderU_BorrowerByMonth the rows run by staff
    ''' display order, borrower code, then issue date.
    ''' </summary>
    Public Const sqlReplaceOrder As String = "ORDER BY orderKey"

    ''' <summary>
    ''' These clauses use the aliases of sqlSelCSV (A lending, E lending purpose, G staff, H staff
    ''' division), so they are valid only inside that query. There the INNER JOIN to LTI_MNGITEMINFO
    ''' on patient, item and serial number drops lendings that have no item row, while the LEFT
    ''' JOINs leave missing master names NULL. H is reached only through G, so division columns are
    ''' NULL whenever the borrower has no staff row.
    ''' </summary>
    Public Const sqlOrderL_DivByPurpose As String = "ORDER BY H.DSPORDER, H.STAFFDIV_CD, E.DSPORDER, A.LENDAIM_CD"
    ''' <summary>
    ''' A.ISSUE_DT is the table column qualified by its alias, not the formatted ISSUE_DT text in
    ''' the select list, so rows sort chronologically.
    ''' </summary>
    Public Const sqlOrderL_PurposeByMonth As String = "ORDER BY E.DSPORDER, A.LENDAIM_CD, A.ISSUE_DT"
    Public Const sqlOrderU_DivByMonth As String = "ORDER BY H.DSPORDER, H.STAFFDIV_CD, A.ISSUE_DT"
    Public Const sqlOrderU_BorrowerByMonth As String = "ORDER BY G.DSPORDER, A.BORROWER_CD, A.ISSUE_DT"

    ''' <summary>
    ''' Each is a display-order term found in the sqlOrder clauses above, one per master alias: H
    ''' staff division, E lending purpose, G staff.
    ''' </summary>
    Public Const sqlOmitDSPORDER_STAFFDIV As String = "H.DSPORDER"
    Public Const sqlOmitDSPORDER_LENDAIM As String = "E.DSPORDER"
    Public Const sqlOmitDSPORDER_STAFF As String = "G.DSPORDER"

    '項目名
    '定義コード
    Public Const prmDEFINITION_CD As String = "@DEFINITION_CD"
    '帳票タイトル
    Public Const prmLEDGERSHEET_TITLE As String = "@LEDGERSHEET_TITLE"
    'Excelファイル名
    Public Const prmFILE_NM As String = "@FILE_NM"
    'シート名
    Public Const prmSHEET_NM As String = "@SHEET_NM"
    '表示順
    Public Const prmDSPORDER As String = "@DSPORDER"
    '0件行の選択フラグ
    Public Const prmZEROLINE_DSP As String = "@ZEROLINE_DSP"
    '項目名変更
    Public Const prmRNM_DSP As String = "@RNM_DSP"
    '更新ユーザ
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    '更新日時
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"

    '項目名
    '定義コード
    Public Const itmDEFINITION_CD As String = "DEFINITION_CD"
    '帳票タイトル
    Public Const itmLEDGERSHEET_TITLE As String = "LEDGERSHEET_TITLE"
    'Excelファイル名
    Public Const itmFILE_NM As String = "FILE_NM"
    'シート名
    Public Const itmSHEET_NM As String = "SHEET_NM"
    '0件行の選択フラグ
    Public Const itmZEROLINE_DSP As String = "ZEROLINE_DSP"
    '項目名変更
    Public Const itmRNM_DSP As String = "RNM_DSP"
    '更新ユーザ
    Public Const itmLASTUPDUSER_CD As String = "LASTUPDUSER_CD"
    '更新日時
    Public Const itmLASTUPD_DT As String = "LASTUPD_DT"

    ''' <summary>
    ''' Bound into sqlSel_Definition_ForLend below, which returns the rows for both codes ordered by
    ''' DEFINITION_CD descending. For example, with codes 10 and 11 the row for 11 is read first,
    ''' and a code with no row is simply absent. Its DSPORDER comes back as text: STR gives a
    ''' 10-character right-aligned rounded number, LTRIM and RTRIM strip the padding so 3 becomes
    ''' '3', and NULL becomes ''.
    ''' </summary>
    Public Const prmDEFINITION_CD_DEF = "@DEFINITION_CD_DEF"
    ''' <summary>
    ''' sqlSel_Definition_Lock below reads one definition row with UPDLOCK, ROWLOCK and NOWAIT. If
    ''' another session holds a conflicting lock, the statement fails at once instead of waiting.
    ''' The lock lasts only until its transaction ends, so it must run in the same transaction as
    ''' the later sqlUpd_Definition_ForLend, which rewrites every column except the DEFINITION_CD
    ''' key. sqlIns_Definition_ForLend instead writes all nine columns for a new code.
    ''' </summary>
    Public Const prmDEFINITION_CD_SAV = "@DEFINITION_CD_SAV"

    '+++++++++++++貸出台帳別集計SQL文+++++++++++++++++++++++++++++++++

    '貸出終了後10年コード
    Public Const CST_ENDING_LEND_DEFAULT As String = "10"
    '貸出終了後11年(制度保存)コード
    Public Const CST_ENDING_LEND_SAVE As String = "11"

    '集計選択画面（貸出台帳別） select文
    Public Const sqlSel_Definition_ForLend As String = " SELECT DEFINITION_CD, LEDGERSHEET_TITLE, FILE_NM, SHEET_NM, CASE WHEN DSPORDER IS NULL THEN '' ELSE RTRIM(LTRIM(STR(DSPORDER))) END AS DSPORDER, ZEROLINE_DSP, RNM_DSP, LASTUPDUSER_CD, LASTUPD_DT " _
                                                        & " FROM MTM_STATISTICS_DEFINITION " _
                                                        & " WHERE DEFINITION_CD = @DEFINITION_CD_DEF " _
                                                        & " OR DEFINITION_CD = @DEFINITION_CD_SAV " _
                                                        & " ORDER BY DEFINITION_CD DESC"

    '排他付きSELECT文
    Public Const sqlSel_Definition_Lock As String = " SELECT DEFINITION_CD, LEDGERSHEET_TITLE, FILE_NM, SHEET_NM, CASE WHEN DSPORDER IS NULL THEN '' ELSE RTRIM(LTRIM(STR(DSPORDER))) END AS DSPORDER, ZEROLINE_DSP, RNM_DSP, LASTUPDUSER_CD, LASTUPD_DT " _
                                                        & " FROM MTM_STATISTICS_DEFINITION " _
                                                        & " WITH(UPDLOCK,ROWLOCK,NOWAIT) " _
                                                        & " WHERE DEFINITION_CD = @DEFINITION_CD "

    '集計選択画面（貸出台帳別） insert文
    Public Const sqlIns_Definition_ForLend As String = "INSERT INTO MTM_STATISTICS_DEFINITION(DEFINITION_CD,LEDGERSHEET_TITLE,FILE_NM,SHEET_NM,DSPORDER,ZEROLINE_DSP,RNM_DSP,LASTUPDUSER_CD,LASTUPD_DT ) " _
                                                        & "VALUES (@DEFINITION_CD" _
                                                        & " ,@LEDGERSHEET_TITLE" _
                                                        & " ,@FILE_NM" _
                                                        & " ,@SHEET_NM" _
                                                        & " ,@DSPORDER" _
                                                        & " ,@ZEROLINE_DSP" _
                                                        & " ,@RNM_DSP" _
                                                        & " ,@LASTUPDUSER_CD" _
                                                        & " ,@LASTUPD_DT)"

    '集計選択画面（貸出台帳別） update文
    Public Const sqlUpd_Definition_ForLend As String = "UPDATE MTM_STATISTICS_DEFINITION SET " _
                                                        & "LEDGERSHEET_TITLE=@LEDGERSHEET_TITLE" _
                                                        & ",FILE_NM=@FILE_NM" _
                                                        & ",SHEET_NM=@SHEET_NM" _
                                                        & ",DSPORDER=@DSPORDER" _
                                                        & ",ZEROLINE_DSP=@ZEROLINE_DSP" _
                                                        & ",RNM_DSP=@RNM_DSP" _
                                                        & ",LASTUPDUSER_CD=@LASTUPDUSER_CD" _
                                                        & ",LASTUPD_DT=@LASTUPD_DT " _
                                                        & " WHERE DEFINITION_CD = @DEFINITION_CD "

End Class

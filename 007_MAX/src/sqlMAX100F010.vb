Friend NotInheritable Class sqlMAX100F010
    ''' <summary>担当員変更:日付範囲</summary>
    ''' <remarks>入 院 日, 退 院 日</remarks>

    ''' <summary>担当員CD(変更前)</summary>
    Public Const prmSTAFF_CD_Bfr As String = "@STAFF_CD_BFR"
    ''' <summary>担当員CD(変更後)</summary>
    Public Const prmSTAFF_CD_Aft As String = "@STAFF_CD_AFT"
    ''' <summary>入院日(開始)</summary>
    Public Const prmHSP_DT_Frm As String = "@HSP_DT_FRM"
    ''' <summary>入院日(終了)</summary>
    Public Const prmHSP_DT_To As String = "@HSP_DT_To"
    ''' <summary>退院日(開始)</summary>
    Public Const prmOUT_HSP_DT_Frm As String = "@OUT_HSP_DT_FRM"
    ''' <summary>退院日(終了)</summary>
    Public Const prmOUT_HSP_DT_To As String = "@OUT_HSP_DT_To"

    ''' <summary>最終更新ﾕｰｻﾞｰID</summary>
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    ''' <summary>最終更新日時</summary>
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"


    '====================================================================================
    '　更新共通																   2012/07/18
    '====================================================================================

    Private Const sqlCND_LASTUPD As String =
                   "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & vbTab & "    " &
                   "LASTUPD_DT = @LASTUPD_DT"

    '====================================================================================
    '　更新日付共通																   2012/07/18
    '====================================================================================
    ' 入院日
    ' 入院日開始日付
    Public Const sqlUpd_DATE_HSPDT_FRM As String =
                   " AND MTI_HSP.HSP_DT >= @HSP_DT_FRM"
    ' 入院日終了日付
    Public Const sqlUpd_DATE_HSPDT_TO As String =
                   " AND MTI_HSP.HSP_DT <= @HSP_DT_To"
    ' 入院日開始終了日付
    Public Const sqlUpd_DATE_HSPDT_FRM_TO As String =
                   " AND MTI_HSP.HSP_DT BETWEEN @HSP_DT_FRM AND @HSP_DT_To"
    ' 入院日No指定日付
    Public Const sqlUpd_DATE_HSPDT_NO_FRM_TO As String =
                   " AND MTI_HSP.HSP_DT IS NULL "
    ' 退院日
    ' 退院日開始日付
    Public Const sqlUpd_DATE_OUTDT_FRM As String =
                   " AND MTI_HSP.OUT_HSP_DT >= @OUT_HSP_DT_FRM"
    ' 退院日終了日付
    Public Const sqlUpd_DATE_OUTDT_TO As String =
                   " AND MTI_HSP.OUT_HSP_DT <= @OUT_HSP_DT_To"
    ' 退院日開始終了日付
    Public Const sqlUpd_DATE_OUTDT_FRM_TO As String =
                   " AND MTI_HSP.OUT_HSP_DT BETWEEN @OUT_HSP_DT_FRM AND @OUT_HSP_DT_To"
    ' 退院日No指定日付
    Public Const sqlUpd_DATE_OUTDT_NO_FRM_TO As String =
                   " AND MTI_HSP.OUT_HSP_DT IS NULL "

    '====================================================================================
    '主治医（DOCTOR_CD）
    '    患者別診療科変更テーブル
    '    患者別診療科変更履歴管理テーブル
    '====================================================================================


    '患者別診療科変更テーブル
        Public Const sqlUpd_MTI_HSP_BAS As String = _
                       " UPDATE MTI_HSP" & _
                       "    SET" & _
                       "      DOCTOR_CD = @STAFF_CD_AFT, " & _
                       sqlCND_LASTUPD

        ''' <summary>
        ''' Starts a query for the distinct patients in MTI_HSP. It ends at FROM MTI_HSP with no
        ''' trailing space and no WHERE, so the next text must begin with whitespace. Following it
        ''' with sqlUpd_MTI_HSP_CND and any date filters lists the patients an MTI_HSP change would
        ''' reach.
        ''' </summary>
        Public Const sqlSel_MTI_HSP_CHK As String = _
                   " SELECT DISTINCT MTI_HSP.PATIENT_NO " & _
                   " FROM MTI_HSP"
        ''' <summary>
        ''' Bare name of the table that sqlUpd_MTI_HSP_BAS updates, held as a plain string with no
        ''' SQL keywords or spacing around it.
        ''' </summary>
        Public Const sqlTbl_MTI_HSP As String = "MTI_HSP"

        Public Const sqlUpd_MTI_HSP_CND As String = _
                       " WHERE MTI_HSP.DOCTOR_CD = @STAFF_CD_BFR"

        '患者別診療科変更履歴管理テーブル
        Public Const sqlUpd_MTI_CH_DR_BAS As String = _
                       " UPDATE MTI_CH" & _
                       "    SET  " & _
                       "      DOCTOR_CD = @STAFF_CD_AFT, " & _
                       sqlCND_LASTUPD

        ''' <summary>
        ''' Distinct patient list for MTI_CH, ending at FROM MTI_CH. Appending sqlUpd_MTI_CH_DR_CND
        ''' gives the unfiltered check. Appending sqlUpd_MTI_CH_DR_CND3, which has no FROM of its
        ''' own, adds the MTI_HSP join so date filters can follow.
        ''' </summary>
        Public Const sqlSel_MTI_CH_CHK As String = _
                   " SELECT DISTINCT MTI_CH.PATIENT_NO " & _
                   " FROM MTI_CH"
        ''' <summary>
        ''' Bare name of the table the MTI_CH constants target, with no SQL around it.
        ''' </summary>
        Public Const sqlTbl_MTI_CH As String = "MTI_CH"

        ''' <summary>
        ''' Plain WHERE for sqlUpd_MTI_CH_DR_BAS. It does not bring MTI_HSP into scope, and the
        ''' sqlUpd_DATE filters name MTI_HSP columns, so they cannot be appended here; a
        ''' date-limited change needs the CND2 form.
        ''' </summary>
        Public Const sqlUpd_MTI_CH_DR_CND As String = _
                       " WHERE MTI_CH.DOCTOR_CD = @STAFF_CD_BFR"

        ''' <summary>
        ''' Date-limited form. Appended to sqlUpd_MTI_CH_DR_BAS it yields UPDATE MTI_CH SET ... FROM
        ''' MTI_CH INNER JOIN MTI_HSP ... WHERE. The updated rows are the MTI_CH rows whose own
        ''' stay, matched on both PATIENT_NO and HSP_HISTORY_NO, passes the appended sqlUpd_DATE
        ''' filters. MTI_CH rows with no matching MTI_HSP row drop out of the inner join and stay
        ''' unchanged. Example: with sqlUpd_DATE_HSPDT_FRM_TO appended, a row on a stay admitted
        ''' outside the range keeps the old doctor code.
        ''' </summary>
        Public Const sqlUpd_MTI_CH_DR_CND2 As String = _
                       " FROM MTI_CH " & _
                       "     INNER JOIN MTI_HSP ON " & _
                       "         MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       "         AND MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                       " WHERE     MTI_CH.DOCTOR_CD = @STAFF_CD_BFR"

        ''' <summary>
        ''' Same join and WHERE as CND2 but with no leading FROM, so it forms valid SQL only after
        ''' text that already ends in FROM MTI_CH, such as sqlSel_MTI_CH_CHK. That pairing lists the
        ''' patients a CND2 update with the same date filters would touch.
        ''' </summary>
        Public Const sqlUpd_MTI_CH_DR_CND3 As String = _
                       "     INNER JOIN MTI_HSP ON " & _
                       "         MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       "         AND MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                       " WHERE     MTI_CH.DOCTOR_CD = @STAFF_CD_BFR"


    '====================================================================================
    '入力者（REG_PERSON_CD）
    '    患者別診療科変更履歴管理テーブル
    '====================================================================================
    '患者別診療科変更履歴管理テーブル
        Public Const sqlUpd_MTI_CH_RG_BAS As String = _
                       " UPDATE MTI_CH" & _
                       "    SET  " & _
                       "      REG_PERSON_CD = @STAFF_CD_AFT, " & _
                       sqlCND_LASTUPD

        ''' <summary>
        ''' WHERE for the REG_PERSON_CD update. The column is left unqualified, so it relies on
        ''' MTI_CH being the only table in the statement; the joined forms below qualify it as
        ''' MTI_CH.REG_PERSON_CD.
        ''' </summary>
        Public Const sqlUpd_MTI_CH_RG_CND As String = _
                       " WHERE REG_PERSON_CD = @STAFF_CD_BFR"

        ''' <summary>
        ''' Date-limited REG_PERSON_CD change. It joins each MTI_CH row to its own stay by
        ''' PATIENT_NO and HSP_HISTORY_NO, so sqlUpd_DATE filters appended afterwards restrict which
        ''' entries get the new code. This statement is separate from the DOCTOR_CD one, so a row
        ''' where the old code is both doctor and registrant needs both statements run.
        ''' </summary>
        Public Const sqlUpd_MTI_CH_RG_CND2 As String = _
                       " FROM MTI_CH " & _
                       "     INNER JOIN MTI_HSP ON " & _
                       "         MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       "         AND MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                       " WHERE     MTI_CH.REG_PERSON_CD = @STAFF_CD_BFR"

        ''' <summary>
        ''' Join and WHERE without FROM, for appending after sqlSel_MTI_CH_CHK. The distinct patient
        ''' list it gives covers entries whose REG_PERSON_CD holds the old code, not those where
        ''' DOCTOR_CD does.
        ''' </summary>
        Public Const sqlUpd_MTI_CH_RG_CND3 As String = _
                       "     INNER JOIN MTI_HSP ON " & _
                       "         MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       "         AND MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                       " WHERE     MTI_CH.REG_PERSON_CD = @STAFF_CD_BFR"

    '====================================================================================
    '主治医（DOCTOR_CD）
    '    患者別主治医テーブル
    '====================================================================================
    '患者別主治医テーブル
        Public Const sqlUpd_MTI_DOCTOR_DR_BAS As String = _
                       " UPDATE MTI_DOCTOR" & _
                       "    SET  " & _
                       "      DOCTOR_CD = @STAFF_CD_AFT, " & _
                       sqlCND_LASTUPD

        ''' <summary>
        ''' Distinct patients in MTI_DOCTOR. Follow it with sqlUpd_MTI_DOCTOR_DR_CND to list all of
        ''' them, or with sqlUpd_MTI_DOCTOR_DR_CND3 plus date filters to scope the list by stay
        ''' dates.
        ''' </summary>
        Public Const sqlSel_MTI_DOCTOR_CHK As String = _
                   " SELECT DISTINCT MTI_DOCTOR.PATIENT_NO " & _
                   " FROM MTI_DOCTOR"
        ''' <summary>
        ''' Bare name of the table updated by sqlUpd_MTI_DOCTOR_DR_BAS.
        ''' </summary>
        Public Const sqlTbl_MTI_DOCTOR As String = "MTI_DOCTOR"

        Public Const sqlUpd_MTI_DOCTOR_DR_CND As String = _
                       " WHERE MTI_DOCTOR.DOCTOR_CD = @STAFF_CD_BFR"

        ''' <summary>
        ''' FROM plus an inner join to MTI_HSP on PATIENT_NO and HSP_HISTORY_NO. The two-key match
        ''' ties each MTI_DOCTOR row to one specific stay. A discharge filter such as
        ''' sqlUpd_DATE_OUTDT_NO_FRM_TO (OUT_HSP_DT IS NULL) then limits the update to rows on stays
        ''' with no discharge date recorded.
        ''' </summary>
        Public Const sqlUpd_MTI_DOCTOR_DR_CND2 As String = _
                       " FROM MTI_DOCTOR " & _
                       "     INNER JOIN MTI_HSP ON " & _
                       "         MTI_DOCTOR.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       "         AND MTI_DOCTOR.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                       " WHERE     MTI_DOCTOR.DOCTOR_CD = @STAFF_CD_BFR"

        ''' <summary>
        ''' CND2 without its FROM, to follow sqlSel_MTI_DOCTOR_CHK. It begins with spaces, which
        ''' keeps it from running into the table name that query ends on.
        ''' </summary>
        Public Const sqlUpd_MTI_DOCTOR_DR_CND3 As String = _
                       "     INNER JOIN MTI_HSP ON " & _
                       "         MTI_DOCTOR.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       "         AND MTI_DOCTOR.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                       " WHERE     MTI_DOCTOR.DOCTOR_CD = @STAFF_CD_BFR"


    '====================================================================================
    '主治医（DOCTOR_CD）
    '    患者別手術創担当テーブル
    '====================================================================================


    '患者別手術創担当テーブル
        Public Const sqlUpd_MTI_OPE_DOCTOR_DR_BAS As String = _
                       " UPDATE MTI_OPE_DOCTOR" & _
                       "    SET  " & _
                       "      DOCTOR_CD = @STAFF_CD_AFT, " & _
                       sqlCND_LASTUPD
        ''' <summary>
        ''' Bare name of the table the MTI_OPE_DOCTOR constants target.
        ''' </summary>
        Public Const sqlTbl_MTI_OPE_DOCTOR As String = "MTI_OPE_DOCTOR"

        ''' <summary>
        ''' Distinct patients in MTI_OPE_DOCTOR. Like the other _CHK queries it stops at FROM,
        ''' leaving the WHERE to sqlUpd_MTI_OPE_DOCTOR_DR_CND or the join to
        ''' sqlUpd_MTI_OPE_DOCTOR_DR_CND3.
        ''' </summary>
        Public Const sqlSel_MTI_OPE_DOCTOR_CHK As String = _
                   " SELECT DISTINCT MTI_OPE_DOCTOR.PATIENT_NO " & _
                   " FROM MTI_OPE_DOCTOR"

        ''' <summary>
        ''' Plain WHERE for the MTI_OPE_DOCTOR update. It starts with a space because
        ''' sqlCND_LASTUPD, at the end of the _BAS text, has no trailing space, and the two would
        ''' otherwise run together into invalid SQL.
        ''' </summary>
        Public Const sqlUpd_MTI_OPE_DOCTOR_DR_CND As String = _
                     " WHERE MTI_OPE_DOCTOR.DOCTOR_CD = @STAFF_CD_BFR"

        ''' <summary>
        ''' Date-limited form for MTI_OPE_DOCTOR, joining on both PATIENT_NO and HSP_HISTORY_NO. An
        ''' appended sqlUpd_DATE filter then bounds the update by the admission or discharge date of
        ''' each row's own stay, not of any other stay of the same patient.
        ''' </summary>
        Public Const sqlUpd_MTI_OPE_DOCTOR_DR_CND2 As String = _
                       " FROM MTI_OPE_DOCTOR " & _
                       "     INNER JOIN MTI_HSP ON " & _
                       "         MTI_OPE_DOCTOR.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       "         AND MTI_OPE_DOCTOR.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                       " WHERE     MTI_OPE_DOCTOR.DOCTOR_CD = @STAFF_CD_BFR"

        ''' <summary>
        ''' Join-and-WHERE tail without FROM, for use after sqlSel_MTI_OPE_DOCTOR_CHK with the same
        ''' date filters as CND2, so the check and the update select the same patients.
        ''' </summary>
        Public Const sqlUpd_MTI_OPE_DOCTOR_DR_CND3 As String = _
                       "     INNER JOIN MTI_HSP ON " & _
                       "         MTI_OPE_DOCTOR.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       "         AND MTI_OPE_DOCTOR.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                       " WHERE     MTI_OPE_DOCTOR.DOCTOR_CD = @STAFF_CD_BFR"

    '====================================================================================
    '主治医（DOCTOR_CD）
    '    患者別病理診断結果テーブル
    '====================================================================================
        '患者別病理診断結果テーブル
        Public Const sqlUpd_MTI_PATH_DR_BAS As String = _
                       " UPDATE MTI_PATH" & _
                       "    SET  " & _
                       "      DOCTOR_CD = @STAFF_CD_AFT, " & _
                       sqlCND_LASTUPD

        ''' <summary>
        ''' Bare name of the table updated by sqlUpd_MTI_PATH_DR_BAS.
        ''' </summary>
        Public Const sqlTbl_MTI_PATH As String = "MTI_PATH"
        ''' <summary>
        ''' Distinct patients in MTI_PATH. DISTINCT collapses several matching rows for one patient
        ''' into one entry, so the result counts patients, not rows to be updated.
        ''' </summary>
        Public Const sqlSel_MTI_PATH_CHK As String = _
                   " SELECT DISTINCT MTI_PATH.PATIENT_NO " & _
                   " FROM MTI_PATH"


        ''' <summary>
        ''' Plain WHERE for MTI_PATH. It can follow both sqlUpd_MTI_PATH_DR_BAS and
        ''' sqlSel_MTI_PATH_CHK, since each ends at text that a leading space and WHERE can follow.
        ''' </summary>
        Public Const sqlUpd_MTI_PATH_DR_CND As String = _
                       " WHERE MTI_PATH.DOCTOR_CD = @STAFF_CD_BFR"

        ''' <summary>
        ''' Date-limited form: FROM MTI_PATH joined to the matching MTI_HSP stay. Date filters
        ''' appended after the WHERE restrict the update by that stay, and rows with no matching
        ''' stay are never updated by this form.
        ''' </summary>
        Public Const sqlUpd_MTI_PATH_DR_CND2 As String = _
                       " FROM MTI_PATH " & _
                       "     INNER JOIN MTI_HSP ON " & _
                       "         MTI_PATH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       "         AND MTI_PATH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                       " WHERE     MTI_PATH.DOCTOR_CD = @STAFF_CD_BFR"

        ''' <summary>
        ''' CND2 without FROM, so the preceding text must supply FROM MTI_PATH, as
        ''' sqlSel_MTI_PATH_CHK does.
        ''' </summary>
        Public Const sqlUpd_MTI_PATH_DR_CND3 As String = _
                       "     INNER JOIN MTI_HSP ON " & _
                       "         MTI_PATH.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       "         AND MTI_PATH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                       " WHERE     MTI_PATH.DOCTOR_CD = @STAFF_CD_BFR"


    '====================================================================================
    '主治医（DOCTOR_CD）
    '入力者（REG_PERSON_CD）
    '    患者別検診情報テーブル
    '====================================================================================

    '患者別検診情報テーブル
        Public Const sqlUpd_MTI_INSPECT_DR_BAS As String = _
                       " UPDATE MTI_INSPECT" & _
                       "    SET " & _
                       "       DOCTOR001_CD = CASE WHEN DOCTOR001_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR001_CD END, " & _
                       "       DOCTOR002_CD = CASE WHEN DOCTOR002_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR002_CD END, " & _
                       "       DOCTOR003_CD = CASE WHEN DOCTOR003_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR003_CD END, " & _
                       "       DOCTOR004_CD = CASE WHEN DOCTOR004_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR004_CD END, " & _
                       "       DOCTOR005_CD = CASE WHEN DOCTOR005_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR005_CD END, " & _
                       "       DOCTOR006_CD = CASE WHEN DOCTOR006_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR006_CD END, " & _
                       "       DOCTOR007_CD = CASE WHEN DOCTOR007_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR007_CD END, " & _
                       "       DOCTOR008_CD = CASE WHEN DOCTOR008_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR008_CD END, " & _
                       "       DOCTOR009_CD = CASE WHEN DOCTOR009_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR009_CD END, " & _
                       "       DOCTOR010_CD = CASE WHEN DOCTOR010_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR010_CD END, " & _
                       "       DOCTOR011_CD = CASE WHEN DOCTOR011_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR011_CD END, " & _
                       "       DOCTOR012_CD = CASE WHEN DOCTOR012_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR012_CD END, " & _
                       "       DOCTOR013_CD = CASE WHEN DOCTOR013_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR013_CD END, " & _
                       "       DOCTOR014_CD = CASE WHEN DOCTOR014_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR014_CD END, " & _
                       "       DOCTOR015_CD = CASE WHEN DOCTOR015_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR015_CD END, " & _
                       "       DOCTOR016_CD = CASE WHEN DOCTOR016_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR016_CD END, " & _
                       "       DOCTOR017_CD = CASE WHEN DOCTOR017_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR017_CD END, " & _
                       "       DOCTOR018_CD = CASE WHEN DOCTOR018_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR018_CD END, " & _
                       "       DOCTOR019_CD = CASE WHEN DOCTOR019_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR019_CD END, " & _
                       "       DOCTOR020_CD = CASE WHEN DOCTOR020_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR020_CD END, " & _
                       "       DOCTOR021_CD = CASE WHEN DOCTOR021_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR021_CD END, " & _
                       "       DOCTOR022_CD = CASE WHEN DOCTOR022_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR022_CD END, " & _
                       "       DOCTOR023_CD = CASE WHEN DOCTOR023_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR023_CD END, " & _
                       "       DOCTOR024_CD = CASE WHEN DOCTOR024_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR024_CD END, " & _
                       "       DOCTOR025_CD = CASE WHEN DOCTOR025_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR025_CD END, " & _
                       "       DOCTOR026_CD = CASE WHEN DOCTOR026_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR026_CD END, " & _
                       "       DOCTOR027_CD = CASE WHEN DOCTOR027_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR027_CD END, " & _
                       "       DOCTOR028_CD = CASE WHEN DOCTOR028_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR028_CD END, " & _
                       "       DOCTOR029_CD = CASE WHEN DOCTOR029_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR029_CD END, " & _
                       "       DOCTOR030_CD = CASE WHEN DOCTOR030_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR030_CD END, " & _
                       "       DOCTOR031_CD = CASE WHEN DOCTOR031_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR031_CD END, " & _
                       "       DOCTOR032_CD = CASE WHEN DOCTOR032_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR032_CD END, " & _
                       "       DOCTOR033_CD = CASE WHEN DOCTOR033_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR033_CD END, " & _
                       "       DOCTOR034_CD = CASE WHEN DOCTOR034_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR034_CD END, " & _
                       "       DOCTOR035_CD = CASE WHEN DOCTOR035_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR035_CD END, " & _
                       "       DOCTOR036_CD = CASE WHEN DOCTOR036_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR036_CD END, " & _
                       "       DOCTOR037_CD = CASE WHEN DOCTOR037_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR037_CD END, " & _
                       "       DOCTOR038_CD = CASE WHEN DOCTOR038_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR038_CD END, " & _
                       "       DOCTOR039_CD = CASE WHEN DOCTOR039_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR039_CD END, " & _
                       "       DOCTOR040_CD = CASE WHEN DOCTOR040_CD = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE DOCTOR040_CD END, " & _
                       "       AUDITOR_CD   = CASE WHEN AUDITOR_CD   = @STAFF_CD_BFR" & _
                              "                           THEN @STAFF_CD_AFT" & _
                              "                           ELSE AUDITOR_CD   END, " & _
                       sqlCND_LASTUPD

        ''' <summary>
        ''' Distinct patients in MTI_INSPECT. Followed by sqlUpd_MTI_INSPECT_DR_CND, it lists
        ''' patients who have the old code in any of the 41 staff columns.
        ''' </summary>
        Public Const sqlSel_MTI_INSPECT_CHK As String = _
                   " SELECT DISTINCT MTI_INSPECT.PATIENT_NO " & _
                  " FROM MTI_INSPECT"
        ''' <summary>
        ''' Bare name of the table updated by sqlUpd_MTI_INSPECT_DR_BAS.
        ''' </summary>
        Public Const sqlTbl_MTI_INSPECT As String = "MTI_INSPECT"

        ''' <summary>
        ''' Selects rows where the old code sits in any of DOCTOR001_CD through DOCTOR040_CD or
        ''' AUDITOR_CD. These are the same 41 columns whose CASE expressions in
        ''' sqlUpd_MTI_INSPECT_DR_BAS rewrite only matching values. The OR chain has no parentheses,
        ''' and AND binds tighter than OR, so anything appended with AND would bind only to the
        ''' AUDITOR_CD test. Example: if DOCTOR003_CD and AUDITOR_CD both hold the old code, both
        ''' become the new code and the other 39 columns keep their values.
        ''' </summary>
        Public Const sqlUpd_MTI_INSPECT_DR_CND As String = _
                       " WHERE MTI_INSPECT.DOCTOR001_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR002_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR003_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR004_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR005_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR006_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR007_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR008_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR009_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR010_CD = @STAFF_CD_BFR " & _
                          "   OR MTI_INSPECT.DOCTOR011_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR012_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR013_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR014_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR015_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR016_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR017_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR018_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR019_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR020_CD = @STAFF_CD_BFR " & _
                          "   OR MTI_INSPECT.DOCTOR021_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR022_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR023_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR024_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR025_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR026_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR027_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR028_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR029_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR030_CD = @STAFF_CD_BFR " & _
                          "   OR MTI_INSPECT.DOCTOR031_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR032_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR033_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR034_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR035_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR036_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR037_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR038_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR039_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR040_CD = @STAFF_CD_BFR " & _
                          "   OR MTI_INSPECT.AUDITOR_CD   = @STAFF_CD_BFR"

        ''' <summary>
        ''' Date-limited form. It joins each MTI_INSPECT row to its own stay on PATIENT_NO and
        ''' HSP_HISTORY_NO and parenthesizes the 41-way OR. An appended sqlUpd_DATE clause therefore
        ''' reads as (any column matches) AND (stay date in range), rather than attaching to the
        ''' last comparison only.
        ''' </summary>
        Public Const sqlUpd_MTI_INSPECT_DR_CND2 As String = _
                       " FROM MTI_INSPECT " & _
                          "     INNER JOIN MTI_HSP ON " & _
                          "         MTI_INSPECT.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                          "         AND MTI_INSPECT.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                       " WHERE (MTI_INSPECT.DOCTOR001_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR002_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR003_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR004_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR005_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR006_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR007_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR008_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR009_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR010_CD = @STAFF_CD_BFR " & _
                          "   OR MTI_INSPECT.DOCTOR011_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR012_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR013_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR014_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR015_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR016_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR017_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR018_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR019_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR020_CD = @STAFF_CD_BFR " & _
                          "   OR MTI_INSPECT.DOCTOR021_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR022_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR023_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR024_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR025_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR026_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR027_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR028_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR029_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR030_CD = @STAFF_CD_BFR " & _
                          "   OR MTI_INSPECT.DOCTOR031_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR032_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR033_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR034_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR035_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR036_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR037_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR038_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR039_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR040_CD = @STAFF_CD_BFR " & _
                          "   OR MTI_INSPECT.AUDITOR_CD   = @STAFF_CD_BFR) "

        ''' <summary>
        ''' Same join and parenthesized condition without FROM, for appending after
        ''' sqlSel_MTI_INSPECT_CHK. Its column list has to stay in step with CND2 and with the SET
        ''' list of sqlUpd_MTI_INSPECT_DR_BAS, or the check would report patients the update skips
        ''' or miss ones it changes.
        ''' </summary>
        Public Const sqlUpd_MTI_INSPECT_DR_CND3 As String = _
                      "     INNER JOIN MTI_HSP ON " & _
                          "         MTI_INSPECT.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                          "         AND MTI_INSPECT.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                       " WHERE (MTI_INSPECT.DOCTOR001_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR002_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR003_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR004_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR005_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR006_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR007_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR008_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR009_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR010_CD = @STAFF_CD_BFR " & _
                          "   OR MTI_INSPECT.DOCTOR011_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR012_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR013_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR014_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR015_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR016_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR017_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR018_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR019_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR020_CD = @STAFF_CD_BFR " & _
                          "   OR MTI_INSPECT.DOCTOR021_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR022_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR023_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR024_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR025_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR026_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR027_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR028_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR029_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR030_CD = @STAFF_CD_BFR " & _
                          "   OR MTI_INSPECT.DOCTOR031_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR032_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR033_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR034_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR035_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR036_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR037_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR038_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR039_CD = @STAFF_CD_BFR " & _
                       "   OR MTI_INSPECT.DOCTOR040_CD = @STAFF_CD_BFR " & _
                          "   OR MTI_INSPECT.AUDITOR_CD   = @STAFF_CD_BFR) "

    '====================================================================================
    '借用理由者（BORROWER_CD）
    '取得者（TAKER_CD）
    '貸出事務員（LENDCLERK_CD）
    '返却事務員（BACKCLERK_CD）
    '    患者別貸出管理情報テーブル
    '====================================================================================


    '患者別貸出管理情報テーブル
    '借用者コード
        Public Const sqlUpd_MTI_LEND_BR_BAS As String = _
                       " UPDATE MTI_LEND" & _
                       "    SET  " & _
                       "      BORROWER_CD = @STAFF_CD_AFT, " & _
                       sqlCND_LASTUPD

        ''' <summary>
        ''' Distinct patients in MTI_LEND. One check query serves all four MTI_LEND columns; the
        ''' chosen _CND or _CND3 decides which column is compared to the old code.
        ''' </summary>
        Public Const sqlSel_MTI_LEND_CHK As String = _
                   " SELECT DISTINCT MTI_LEND.PATIENT_NO " & _
                   " FROM MTI_LEND"
        ''' <summary>
        ''' Bare name of the table the four MTI_LEND updates target.
        ''' </summary>
        Public Const sqlTbl_MTI_LEND As String = "MTI_LEND"

        ''' <summary>
        ''' WHERE for the BORROWER_CD update only. The TAKER_CD, LENDCLERK_CD and BACKCLERK_CD
        ''' changes are separate statements, so a row where the old code fills several of these
        ''' columns is rewritten and restamped once for each statement run.
        ''' </summary>
        Public Const sqlUpd_MTI_LEND_BR_CND As String = _
                       " WHERE MTI_LEND.BORROWER_CD = @STAFF_CD_BFR"

        ''' <summary>
        ''' BORROWER_CD change limited by stay dates. It joins each MTI_LEND row to MTI_HSP on
        ''' PATIENT_NO and HSP_HISTORY_NO, so loan rows without a matching stay are left as they
        ''' are.
        ''' </summary>
        Public Const sqlUpd_MTI_LEND_BR_CND2 As String = _
                       " FROM MTI_LEND " & _
                       "     INNER JOIN MTI_HSP ON " & _
                       "         MTI_LEND.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       "         AND MTI_LEND.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                       " WHERE     MTI_LEND.BORROWER_CD = @STAFF_CD_BFR"

        ''' <summary>
        ''' Join and BORROWER_CD WHERE without FROM, to follow sqlSel_MTI_LEND_CHK.
        ''' </summary>
        Public Const sqlUpd_MTI_LEND_BR_CND3 As String = _
                       "     INNER JOIN MTI_HSP ON " & _
                       "         MTI_LEND.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       "         AND MTI_LEND.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                       " WHERE     MTI_LEND.BORROWER_CD = @STAFF_CD_BFR"


    '取得者コード
        Public Const sqlUpd_MTI_LEND_TK_BAS As String = _
                       " UPDATE MTI_LEND" & _
                       "    SET  " & _
                       "      TAKER_CD = @STAFF_CD_AFT, " & _
                       sqlCND_LASTUPD

        ''' <summary>
        ''' WHERE for the TAKER_CD update. It pairs only with sqlUpd_MTI_LEND_TK_BAS; a mismatched
        ''' pair would write TAKER_CD on rows chosen by a different column.
        ''' </summary>
        Public Const sqlUpd_MTI_LEND_TK_CND As String = _
                       " WHERE MTI_LEND.TAKER_CD = @STAFF_CD_BFR"

        ''' <summary>
        ''' Date-limited TAKER_CD change through the two-key join to MTI_HSP. Date filters follow
        ''' the WHERE, joined with AND.
        ''' </summary>
        Public Const sqlUpd_MTI_LEND_TK_CND2 As String = _
                       " FROM MTI_LEND " & _
                       "     INNER JOIN MTI_HSP ON " & _
                       "         MTI_LEND.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       "         AND MTI_LEND.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                       " WHERE     MTI_LEND.TAKER_CD = @STAFF_CD_BFR"

        ''' <summary>
        ''' Join and TAKER_CD WHERE without FROM, for use after sqlSel_MTI_LEND_CHK.
        ''' </summary>
        Public Const sqlUpd_MTI_LEND_TK_CND3 As String = _
                       "     INNER JOIN MTI_HSP ON " & _
                       "         MTI_LEND.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       "         AND MTI_LEND.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                       " WHERE     MTI_LEND.TAKER_CD = @STAFF_CD_BFR"

    '貸出事務員コード
        Public Const sqlUpd_MTI_LEND_LC_BAS As String = _
                       " UPDATE MTI_LEND" & _
                       "    SET  " & _
                       "      LENDCLERK_CD = @STAFF_CD_AFT, " & _
                       sqlCND_LASTUPD

        ''' <summary>
        ''' WHERE for the LENDCLERK_CD update, matching rows whose LENDCLERK_CD still holds the old
        ''' code.
        ''' </summary>
        Public Const sqlUpd_MTI_LEND_LC_CND As String = _
                       " WHERE MTI_LEND.LENDCLERK_CD = @STAFF_CD_BFR"

        ''' <summary>
        ''' Date-limited LENDCLERK_CD change. The inner join on PATIENT_NO and HSP_HISTORY_NO means
        ''' only loans tied to an MTI_HSP stay that passes the appended date filters are updated.
        ''' </summary>
        Public Const sqlUpd_MTI_LEND_LC_CND2 As String = _
                       " FROM MTI_LEND " & _
                       "     INNER JOIN MTI_HSP ON " & _
                       "         MTI_LEND.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       "         AND MTI_LEND.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                       " WHERE     MTI_LEND.LENDCLERK_CD = @STAFF_CD_BFR"

        ''' <summary>
        ''' Join and LENDCLERK_CD WHERE without FROM, for appending after sqlSel_MTI_LEND_CHK.
        ''' </summary>
        Public Const sqlUpd_MTI_LEND_LC_CND3 As String = _
                       "     INNER JOIN MTI_HSP ON " & _
                       "         MTI_LEND.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       "         AND MTI_LEND.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                       " WHERE     MTI_LEND.LENDCLERK_CD = @STAFF_CD_BFR"


    '返却事務員コード
        Public Const sqlUpd_MTI_LEND_BC_BAS As String = _
                       " UPDATE MTI_LEND" & _
                       "    SET  " & _
                       "      BACKCLERK_CD = @STAFF_CD_AFT, " & _
                       sqlCND_LASTUPD

        ''' <summary>
        ''' WHERE for the BACKCLERK_CD update, the last of the four MTI_LEND columns handled here.
        ''' </summary>
        Public Const sqlUpd_MTI_LEND_BC_CND As String = _
                       " WHERE MTI_LEND.BACKCLERK_CD = @STAFF_CD_BFR"

        ''' <summary>
        ''' Date-limited BACKCLERK_CD change through the MTI_HSP join. Appending both
        ''' sqlUpd_DATE_OUTDT_FRM and sqlUpd_DATE_OUTDT_TO has the same effect as
        ''' sqlUpd_DATE_OUTDT_FRM_TO, since BETWEEN includes both ends.
        ''' </summary>
        Public Const sqlUpd_MTI_LEND_BC_CND2 As String = _
                       " FROM MTI_LEND " & _
                       "     INNER JOIN MTI_HSP ON " & _
                       "         MTI_LEND.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       "         AND MTI_LEND.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                       " WHERE     MTI_LEND.BACKCLERK_CD = @STAFF_CD_BFR"

        ''' <summary>
        ''' Join and BACKCLERK_CD WHERE without FROM, for use after sqlSel_MTI_LEND_CHK.
        ''' </summary>
        Public Const sqlUpd_MTI_LEND_BC_CND3 As String = _
                       "     INNER JOIN MTI_HSP ON " & _
                       "         MTI_LEND.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       "         AND MTI_LEND.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                       " WHERE     MTI_LEND.BACKCLERK_CD = @STAFF_CD_BFR"


    '====================================================================================
    '記録受領者（RECORD_RECIPIENT_CD）
    '概要作成者（SUMMARY_MAKER_CD）
    '    患者別貸出項目データテーブル
    '====================================================================================

        '患者別貸出項目データテーブル
        '記録受領者コード
            Public Const sqlUpd_MTI_LENDITM_RR_BAS As String = _
                       " UPDATE MTI_LENDITM" & _
                       "    SET  " & _
                       "      RECORD_RECIPIENT_CD = @STAFF_CD_AFT, " & _
                       sqlCND_LASTUPD

            ''' <summary>
            ''' Distinct patients in MTI_LENDITM. It serves both the RECORD_RECIPIENT_CD and
            ''' SUMMARY_MAKER_CD checks; the _CND or _CND3 appended to it picks the column.
            ''' </summary>
            Public Const sqlSel_MTI_LENDITM_CHK As String = _
                   " SELECT DISTINCT MTI_LENDITM.PATIENT_NO " & _
                   " FROM MTI_LENDITM"
            ''' <summary>
            ''' Bare name of the table the MTI_LENDITM updates target.
            ''' </summary>
            Public Const sqlTbl_MTI_LENDITM As String = "MTI_LENDITM"


            ''' <summary>
            ''' WHERE for the RECORD_RECIPIENT_CD update. It compares a single column, unlike the
            ''' combined MTI_INSPECT condition.
            ''' </summary>
            Public Const sqlUpd_MTI_LENDITM_RR_CND As String = _
                       " WHERE MTI_LENDITM.RECORD_RECIPIENT_CD = @STAFF_CD_BFR"

            ''' <summary>
            ''' Date-limited RECORD_RECIPIENT_CD change. It joins each MTI_LENDITM row to its own
            ''' stay on PATIENT_NO and HSP_HISTORY_NO before the date filters are applied.
            ''' </summary>
            Public Const sqlUpd_MTI_LENDITM_RR_CND2 As String = _
                       " FROM MTI_LENDITM " & _
                       "     INNER JOIN MTI_HSP ON " & _
                       "         MTI_LENDITM.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       "         AND MTI_LENDITM.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                       " WHERE     MTI_LENDITM.RECORD_RECIPIENT_CD = @STAFF_CD_BFR"

            ''' <summary>
            ''' Join and RECORD_RECIPIENT_CD WHERE without FROM, to follow sqlSel_MTI_LENDITM_CHK.
            ''' </summary>
            Public Const sqlUpd_MTI_LENDITM_RR_CND3 As String = _
                       "     INNER JOIN MTI_HSP ON " & _
                       "         MTI_LENDITM.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       "         AND MTI_LENDITM.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                       " WHERE     MTI_LENDITM.RECORD_RECIPIENT_CD = @STAFF_CD_BFR"

            '概要作成者コード
            Public Const sqlUpd_MTI_LENDITM_SM_BAS As String = _
                       " UPDATE MTI_LENDITM" & _
                       "    SET  " & _
                       "      SUMMARY_MAKER_CD = @STAFF_CD_AFT, " & _
                       sqlCND_LASTUPD

            ''' <summary>
            ''' WHERE for the SUMMARY_MAKER_CD update. This runs as a statement separate from the
            ''' RECORD_RECIPIENT_CD change, and each statement stamps its own rows.
            ''' </summary>
            Public Const sqlUpd_MTI_LENDITM_SM_CND As String = _
                       " WHERE MTI_LENDITM.SUMMARY_MAKER_CD = @STAFF_CD_BFR"

            ''' <summary>
            ''' Date-limited SUMMARY_MAKER_CD change through the two-key MTI_HSP join.
            ''' </summary>
            Public Const sqlUpd_MTI_LENDITM_SM_CND2 As String = _
                       " FROM MTI_LENDITM " & _
                       "     INNER JOIN MTI_HSP ON " & _
                       "         MTI_LENDITM.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       "         AND MTI_LENDITM.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                       " WHERE     MTI_LENDITM.SUMMARY_MAKER_CD = @STAFF_CD_BFR"

            ''' <summary>
            ''' Join and SUMMARY_MAKER_CD WHERE without FROM, for appending after
            ''' sqlSel_MTI_LENDITM_CHK.
            ''' </summary>
            Public Const sqlUpd_MTI_LENDITM_SM_CND3 As String = _
                       "     INNER JOIN MTI_HSP ON " & _
                       "         MTI_LENDITM.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       "         AND MTI_LENDITM.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                       " WHERE     MTI_LENDITM.SUMMARY_MAKER_CD = @STAFF_CD_BFR"

    '====================================================================================
    '担当医者（DOCTOR_CD）
    '    管理項目情報トランザクション
    '====================================================================================



        '管理項目情報トランザクション
            Public Const sqlUpd_LTI_MNGITEMINFO_DR_BAS As String = _
                       " UPDATE LTI_MNGITEMINFO" & _
                       "    SET  " & _
                       "      DOCTOR_CD = @STAFF_CD_AFT, " & _
                       sqlCND_LASTUPD

            ''' <summary>
            ''' Distinct patients in LTI_MNGITEMINFO. For a date-limited check, follow it with
            ''' sqlUpd_LTI_MNGITEMINFO_DR_CND3_1, then any date filters, then
            ''' sqlUpd_LTI_MNGITEMINFO_DR_CND2_2.
            ''' </summary>
            Public Const sqlSel_LTI_MNGITEMINFO_CHK As String = _
                   " SELECT DISTINCT LTI_MNGITEMINFO.PATIENT_NO " & _
                   " FROM LTI_MNGITEMINFO"
            ''' <summary>
            ''' Bare name of the table the LTI_MNGITEMINFO updates target.
            ''' </summary>
            Public Const sqlTbl_LTI_MNGITEMINFO As String = "LTI_MNGITEMINFO"

            ''' <summary>
            ''' Plain WHERE for the DOCTOR_CD update, with no MTI_HSP involved.
            ''' </summary>
            Public Const sqlUpd_LTI_MNGITEMINFO_DR_CND As String = _
                       " WHERE LTI_MNGITEMINFO.DOCTOR_CD = @STAFF_CD_BFR"

            ''' <summary>
            ''' Opens the date-limited form: FROM LTI_MNGITEMINFO and an inner join to a subquery of
            ''' distinct MTI_HSP patients, left unclosed. The IS NOT NULL test gives the subquery a
            ''' WHERE, so AND-led sqlUpd_DATE filters can be appended next, and
            ''' sqlUpd_LTI_MNGITEMINFO_DR_CND2_2 must come last. The join uses PATIENT_NO alone, so
            ''' a row qualifies when its patient has any stay passing the filters. Example: for a
            ''' patient with three stays, one in range, DISTINCT leaves one subquery row and each
            ''' matching table row joins once.
            ''' </summary>
            Public Const sqlUpd_LTI_MNGITEMINFO_DR_CND2_1 As String = _
                       " FROM LTI_MNGITEMINFO " & _
                       "     INNER JOIN " & _
                       "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " & _
                       "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
            ''' <summary>
            ''' Same unclosed subquery join without FROM, for appending after
            ''' sqlSel_LTI_MNGITEMINFO_CHK. It is closed by the same
            ''' sqlUpd_LTI_MNGITEMINFO_DR_CND2_2 used for the update.
            ''' </summary>
            Public Const sqlUpd_LTI_MNGITEMINFO_DR_CND3_1 As String = _
                       "     INNER JOIN " & _
                       "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " & _
                       "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
            ''' <summary>
            ''' Closes the subquery, aliases it MTI_HSP, and adds the join and the WHERE. The alias
            ''' exposes only PATIENT_NO, so date filters naming MTI_HSP.HSP_DT or OUT_HSP_DT must go
            ''' before this text, inside the subquery, and not after it.
            ''' </summary>
            Public Const sqlUpd_LTI_MNGITEMINFO_DR_CND2_2 As String = _
                         "           ) AS MTI_HSP " & _
                       "     ON LTI_MNGITEMINFO.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       " WHERE     LTI_MNGITEMINFO.DOCTOR_CD = @STAFF_CD_BFR"

    '====================================================================================
    '受診担当者（RECIPIENT_CD）
    '    管理項目情報トランザクション
    '====================================================================================
    '管理項目情報トランザクション
        Public Const sqlUpd_LTI_MNGITEMINFO_RC_BAS As String = _
                       " UPDATE LTI_MNGITEMINFO" & _
                       "    SET  " & _
                       "      RECIPIENT_CD = @STAFF_CD_AFT, " & _
                       sqlCND_LASTUPD

        ''' <summary>
        ''' Plain WHERE for the RECIPIENT_CD update on LTI_MNGITEMINFO. The check query for this
        ''' table is shared with the DOCTOR_CD change.
        ''' </summary>
        Public Const sqlUpd_LTI_MNGITEMINFO_RC_CND As String = _
                       " WHERE LTI_MNGITEMINFO.RECIPIENT_CD = @STAFF_CD_BFR"

        ''' <summary>
        ''' Opens the date-limited RECIPIENT_CD form with the unclosed distinct-patient subquery.
        ''' Put any sqlUpd_DATE filters next, then sqlUpd_LTI_MNGITEMINFO_RC_CND2_2.
        ''' </summary>
        Public Const sqlUpd_LTI_MNGITEMINFO_RC_CND2_1 As String = _
                       " FROM LTI_MNGITEMINFO " & _
                       "     INNER JOIN " & _
                       "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " & _
                       "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
        ''' <summary>
        ''' Unclosed subquery join without FROM, to follow sqlSel_LTI_MNGITEMINFO_CHK and be closed
        ''' by sqlUpd_LTI_MNGITEMINFO_RC_CND2_2.
        ''' </summary>
        Public Const sqlUpd_LTI_MNGITEMINFO_RC_CND3_1 As String = _
                       "     INNER JOIN " & _
                       "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " & _
                       "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
        ''' <summary>
        ''' Closes the subquery as MTI_HSP, joins on PATIENT_NO only, and compares RECIPIENT_CD. Its
        ''' opening fragments match the DR_ ones, so a mixed pairing still forms valid SQL; keep the
        ''' _RC_ pieces together so the filtered column matches the one being set.
        ''' </summary>
        Public Const sqlUpd_LTI_MNGITEMINFO_RC_CND2_2 As String = _
                       "           ) AS MTI_HSP " & _
                       "     ON LTI_MNGITEMINFO.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       " WHERE     LTI_MNGITEMINFO.RECIPIENT_CD = @STAFF_CD_BFR"

    '====================================================================================
    '借用者（BORROWER_CD）
    '    貸出トランザクション
    '====================================================================================
    '貸出トランザクション
        Public Const sqlUpd_LTI_LENDINFO_BC_BAS As String = _
                       " UPDATE LTI_LENDINFO" & _
                       "    SET  " & _
                       "      BORROWER_CD = @STAFF_CD_AFT, " & _
                       sqlCND_LASTUPD

        ''' <summary>
        ''' Distinct patients in LTI_LENDINFO, shared by the checks for all five LTI_LENDINFO
        ''' columns. The _CND3_1 and _CND2_2 pair chosen decides which column is tested.
        ''' </summary>
        Public Const sqlSel_LTI_LENDINFO_CHK As String = _
                   " SELECT DISTINCT LTI_LENDINFO.PATIENT_NO " & _
                   " FROM LTI_LENDINFO"
        ''' <summary>
        ''' Bare name of the table the five LTI_LENDINFO updates target.
        ''' </summary>
        Public Const sqlTbl_LTI_LENDINFO As String = "LTI_LENDINFO"

        ''' <summary>
        ''' Plain WHERE for the BORROWER_CD update on LTI_LENDINFO, with no MTI_HSP involved.
        ''' </summary>
        Public Const sqlUpd_LTI_LENDINFO_BC_CND As String = _
                       " WHERE LTI_LENDINFO.BORROWER_CD = @STAFF_CD_BFR"

        ''' <summary>
        ''' Opens the date-limited BORROWER_CD form. The subquery stays open so AND-led date filters
        ''' can join its IS NOT NULL condition before sqlUpd_LTI_LENDINFO_BC_CND2_2 closes it.
        ''' </summary>
        Public Const sqlUpd_LTI_LENDINFO_BC_CND2_1 As String = _
                       " FROM LTI_LENDINFO " & _
                       "     INNER JOIN " & _
                       "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " & _
                       "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
        ''' <summary>
        ''' Unclosed subquery join without FROM, for appending after sqlSel_LTI_LENDINFO_CHK.
        ''' </summary>
        Public Const sqlUpd_LTI_LENDINFO_BC_CND3_1 As String = _
                       "     INNER JOIN " & _
                       "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " & _
                       "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
        ''' <summary>
        ''' Closes the subquery and filters on BORROWER_CD. Because the join uses PATIENT_NO alone,
        ''' one in-range stay brings all of that patient's matching LTI_LENDINFO rows into the
        ''' update, not only rows for that stay.
        ''' </summary>
        Public Const sqlUpd_LTI_LENDINFO_BC_CND2_2 As String = _
                       "           ) AS MTI_HSP " & _
                       "     ON LTI_LENDINFO.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       " WHERE     LTI_LENDINFO.BORROWER_CD = @STAFF_CD_BFR"

    '====================================================================================
    '取得担当者（TAKER_CD）
    '    貸出トランザクション
    '====================================================================================
        '貸出トランザクション
            Public Const sqlUpd_LTI_LENDINFO_TK_BAS As String = _
                       " UPDATE LTI_LENDINFO" & _
                       "    SET  " & _
                       "      TAKER_CD = @STAFF_CD_AFT, " & _
                       sqlCND_LASTUPD

            ''' <summary>
            ''' Plain WHERE for the TAKER_CD update on LTI_LENDINFO.
            ''' </summary>
            Public Const sqlUpd_LTI_LENDINFO_TK_CND As String = _
                       " WHERE LTI_LENDINFO.TAKER_CD = @STAFF_CD_BFR"

            ''' <summary>
            ''' Opens the date-limited TAKER_CD form; follow it with date filters, if any, then
            ''' sqlUpd_LTI_LENDINFO_TK_CND2_2. With no filters, the subquery holds every non-null
            ''' patient number in MTI_HSP, so only rows of patients with at least one stay are
            ''' updated, unlike with the plain _CND.
            ''' </summary>
            Public Const sqlUpd_LTI_LENDINFO_TK_CND2_1 As String = _
                       " FROM LTI_LENDINFO " & _
                       "     INNER JOIN " & _
                       "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " & _
                       "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
            ''' <summary>
            ''' Unclosed subquery join without FROM, for use after sqlSel_LTI_LENDINFO_CHK.
            ''' </summary>
            Public Const sqlUpd_LTI_LENDINFO_TK_CND3_1 As String = _
                       "     INNER JOIN " & _
                       "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " & _
                       "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
            ''' <summary>
            ''' Closes the subquery as MTI_HSP and tests TAKER_CD. It must follow the _1 fragment
            ''' and any date filters, or the parenthesis it closes would be unmatched.
            ''' </summary>
            Public Const sqlUpd_LTI_LENDINFO_TK_CND2_2 As String = _
                       "           ) AS MTI_HSP " & _
                       "     ON LTI_LENDINFO.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       " WHERE     LTI_LENDINFO.TAKER_CD = @STAFF_CD_BFR"

    '====================================================================================
    '貸出事務員（LENDCLERK_CD）
    '    貸出トランザクション
    '====================================================================================
        '貸出トランザクション
            Public Const sqlUpd_LTI_LENDINFO_LC_BAS As String = _
                       " UPDATE LTI_LENDINFO" & _
                       "    SET  " & _
                       "      LENDCLERK_CD = @STAFF_CD_AFT, " & _
                       sqlCND_LASTUPD

            ''' <summary>
            ''' Plain WHERE for the LENDCLERK_CD update on LTI_LENDINFO.
            ''' </summary>
            Public Const sqlUpd_LTI_LENDINFO_LC_CND As String = _
                       " WHERE LTI_LENDINFO.LENDCLERK_CD = @STAFF_CD_BFR"

            ''' <summary>
            ''' Opens the date-limited LENDCLERK_CD form. The trailing space after IS NOT NULL lets
            ''' _CND2_2 be appended directly when no date filter is used.
            ''' </summary>
            Public Const sqlUpd_LTI_LENDINFO_LC_CND2_1 As String = _
                       " FROM LTI_LENDINFO " & _
                       "     INNER JOIN " & _
                       "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " & _
                       "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
            ''' <summary>
            ''' Unclosed subquery join without FROM, for appending after sqlSel_LTI_LENDINFO_CHK.
            ''' </summary>
            Public Const sqlUpd_LTI_LENDINFO_LC_CND3_1 As String = _
                       "     INNER JOIN " & _
                       "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " & _
                       "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
            ''' <summary>
            ''' Closes the subquery as MTI_HSP, joins on PATIENT_NO, and compares LENDCLERK_CD to
            ''' the old code.
            ''' </summary>
            Public Const sqlUpd_LTI_LENDINFO_LC_CND2_2 As String = _
                       "           ) AS MTI_HSP " & _
                       "     ON LTI_LENDINFO.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       " WHERE     LTI_LENDINFO.LENDCLERK_CD = @STAFF_CD_BFR"

    '====================================================================================
    '返却責任者（PERSONOFBACK_CD）
    '    貸出トランザクション
    '====================================================================================
        '貸出トランザクション
            Public Const sqlUpd_LTI_LENDINFO_PB_BAS As String = _
                       " UPDATE LTI_LENDINFO" & _
                       "    SET  " & _
                       "      PERSONOFBACK_CD = @STAFF_CD_AFT, " & _
                       sqlCND_LASTUPD

            ''' <summary>
            ''' Plain WHERE for the PERSONOFBACK_CD update on LTI_LENDINFO.
            ''' </summary>
            Public Const sqlUpd_LTI_LENDINFO_PB_CND As String = _
                       " WHERE LTI_LENDINFO.PERSONOFBACK_CD = @STAFF_CD_BFR"

            ''' <summary>
            ''' Opens the date-limited PERSONOFBACK_CD form with the distinct-patient subquery.
            ''' DISTINCT keeps a patient with several qualifying stays from matching each
            ''' LTI_LENDINFO row more than once.
            ''' </summary>
            Public Const sqlUpd_LTI_LENDINFO_PB_CND2_1 As String = _
                       " FROM LTI_LENDINFO " & _
                       "     INNER JOIN " & _
                       "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " & _
                       "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
            ''' <summary>
            ''' Unclosed subquery join without FROM, to follow sqlSel_LTI_LENDINFO_CHK.
            ''' </summary>
            Public Const sqlUpd_LTI_LENDINFO_PB_CND3_1 As String = _
                       "     INNER JOIN " & _
                       "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " & _
                       "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
            ''' <summary>
            ''' Closes the subquery as MTI_HSP and compares PERSONOFBACK_CD to the old code.
            ''' </summary>
            Public Const sqlUpd_LTI_LENDINFO_PB_CND2_2 As String = _
                       "           ) AS MTI_HSP " & _
                       "     ON LTI_LENDINFO.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       " WHERE     LTI_LENDINFO.PERSONOFBACK_CD = @STAFF_CD_BFR"

    '====================================================================================
    '返却事務員（BACKCLERK_CD）
    '    貸出トランザクション
    '====================================================================================
        '貸出トランザクション
            Public Const sqlUpd_LTI_LENDINFO_BK_BAS As String = _
                       " UPDATE LTI_LENDINFO" & _
                       "    SET  " & _
                       "      BACKCLERK_CD = @STAFF_CD_AFT, " & _
                       sqlCND_LASTUPD

            Public Const sqlUpd_LTI_LENDINFO_BK_CND As String = _
                       " WHERE LTI_LENDINFO.BACKCLERK_CD = @STAFF_CD_BFR"

            ''' <summary>
            ''' Opens the date-limited BACKCLERK_CD form. A full statement is
            ''' sqlUpd_LTI_LENDINFO_BK_BAS, then this text, then any sqlUpd_DATE filters, then
            ''' sqlUpd_LTI_LENDINFO_BK_CND2_2.
            ''' </summary>
            Public Const sqlUpd_LTI_LENDINFO_BK_CND2_1 As String = _
                       " FROM LTI_LENDINFO " & _
                       "     INNER JOIN " & _
                       "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " & _
                       "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
            ''' <summary>
            ''' Unclosed subquery join without FROM, for appending after sqlSel_LTI_LENDINFO_CHK.
            ''' </summary>
            Public Const sqlUpd_LTI_LENDINFO_BK_CND3_1 As String = _
                       "     INNER JOIN " & _
                       "         (SELECT DISTINCT MTI_HSP.PATIENT_NO FROM MTI_HSP " & _
                       "          WHERE MTI_HSP.PATIENT_NO IS NOT NULL "
            ''' <summary>
            ''' Closes the subquery as MTI_HSP, joins on PATIENT_NO, and compares BACKCLERK_CD to
            ''' the old code.
            ''' </summary>
            Public Const sqlUpd_LTI_LENDINFO_BK_CND2_2 As String = _
                       "           ) AS MTI_HSP " & _
                       "     ON LTI_LENDINFO.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                       " WHERE     LTI_LENDINFO.BACKCLERK_CD = @STAFF_CD_BFR"

End Class

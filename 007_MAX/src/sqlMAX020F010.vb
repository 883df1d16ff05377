''' <summary>
''' Constant SQL texts for the inpatient completeness counts. Each count query returns one COUNTER
''' column. Each ends its filter with a {0} slot for extra conditions, which in some queries sits
''' inside a subquery or before GROUP BY. The work-table queries at the end carry no slot.
''' </summary>
Friend Class sqlMAX020F010

#Region "【DB定義】"

    '-----------------------------------------------------------------------
    ' SQLパラメータ
    '-----------------------------------------------------------------------
    '----- MTI_HSP -----
    Public Const prmHSP_FLG As String = "@HSP_FLG"

    '----- MTI_CH -----
    Public Const prmMAIN_DPM_FLG As String = "@MAIN_DPM_FLG"
    ''' <summary>
    ''' Each parameter constant must equal, character for character, the @ token written into the
    ''' SQL text below. Renaming one side leaves an unbound parameter in the query.
    ''' </summary>
    Public Const prmOUT_HSP_FLG As String = "@OUT_HSP_FLG"

    '----- MTI_DISEASE -----
    Public Const prmHSP_CHANCE_DISEASE_FLG As String = "@HSP_CHANCE_DISEASE_FLG"
    ''' <summary>
    ''' FLG1 and FLG2 are bound separately. CHK18 and CHK25 use only FLG1, and CHK19 and CHK26 use
    ''' only FLG2.
    ''' </summary>
    Public Const prmDISEASE_MED_RES_FLG1 As String = "@DISEASE_MED_RES_FLG1"
    Public Const prmDISEASE_MED_RES_FLG2 As String = "@DISEASE_MED_RES_FLG2"

    '----- MTM_DISEASE_DIV -----
    Public Const prmFIXED_CD As String = "@FIXED_CD"

    '----- MTI_WARD -----
    Public Const prmMAIN_WARD_FLG As String = "@MAIN_WARD_FLG"

    '----- MTI_DOCTOR -----
    Public Const prmMAIN_DOCTOR_FLG As String = "@MAIN_DOCTOR_FLG"

    '----- MTM_HSP_CNL -----
    Public Const prmFIXED_CD3 As String = "@FIXED_CD3"

    '----- MTI_DISEASE -----
    Public Const prmDEATH_DISEASE_FLG As String = "@DEATH_DISEASE_FLG"
    ''' <summary>
    ''' The text of a query that ORs this flag with DEATH_DISEASE_FLG needs both parameters bound.
    ''' The string here must match the @ token inside the SQL exactly.
    ''' </summary>
    Public Const prmDEATH_CAUSE_FLG As String = "@DEATH_CAUSE_FLG"

    '----- MTM_OUT_HSP_OUTCOME -----
    Public Const prmFIXED_CD_EX As String = "@FIXED_CD_EX"

    '----- MTI_DEATH -----
    Public Const prmAUTOPSY_CHK As String = "@AUTOPSY_CHK"

    '----- MTW -----
    Public Const prmHOST_NM As String = "@HOST_NM"

    ''' <summary>
    ''' Every count query here aliases its result "AS COUNTER". This constant and those aliases must
    ''' change together, or the column lookup by name fails.
    ''' </summary>
    Public Const itmCOUNTER As String = "COUNTER"       'SPREAD・COUNTER = xxxx
    ''' <summary>
    ''' Holds the literal column name UNIT_CD. Like itmCOUNTER, it is a plain string compared by
    ''' name, so a lookup with it finds a column only when the query result carries exactly this
    ''' spelling. A column aliased any other way, even differing only in an added space, is not
    ''' found by this constant.
    ''' </summary>
    Public Const itmUNIT_CD As String = "UNIT_CD"       'SPREAD・単位項目 = xxxx

#End Region

#Region "【定型】"

#End Region

#Region "【入力チェック】"

    '-----------------------------------------------------------------------
    ' 入院施設履歴データ・入院施設履歴テーブル
    '-----------------------------------------------------------------------
    Private Const sqlSel_MTI_HSP As String = "SELECT COUNT(MTI_HSP.PATIENT_NO) AS COUNTER " _
                                           & " FROM MTI_HSP"
    ''' <summary>
    ''' Counts every MTI_HSP row, since PATIENT_NO is never NULL where it matches. The {0} slot
    ''' continues an open WHERE clause, so text placed there must start with a connective such as
    ''' AND, or be empty. The same holds for every {0} in this class.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_ALL As String = sqlSel_MTI_HSP _
                                           & " WHERE MTI_HSP.PATIENT_NO IS NOT NULL {0}"
    ''' <summary>
    ''' Counts hospitalization rows whose BYOREKI_NO is filled. There is no join, so each MTI_HSP
    ''' row adds at most 1. COUNT(MTI_HSP.PATIENT_NO) already skips rows with a NULL PATIENT_NO, so
    ''' with the same {0} text this result never exceeds sqlSel_MTI_HSP_ALL. Example: 10
    ''' hospitalizations, 7 of them with a BYOREKI_NO, give 7 here and 10 in the total. The base
    ''' text ends at the table name MTI_HSP, and only the leading space keeps WHERE apart from it.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK1 As String = sqlSel_MTI_HSP _
                                           & " WHERE MTI_HSP.BYOREKI_NO IS NOT NULL {0}"

    ''' <summary>
    ''' Inner join on patient and history number. A hospitalization is counted once per department
    ''' stay it has, and one without stays drops out. CHK2 to CHK4 therefore count stays that carry
    ''' the flag, not hospitalizations.
    ''' </summary>
    Private Const sqlSel_MTI_HSP_CH As String = sqlSel_MTI_HSP _
                                           & vbTab & "INNER JOIN MTI_CH" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_HSP.PATIENT_NO" & vbTab & vbTab & "= MTI_CH.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_HSP.HSP_HISTORY_NO" & vbTab & "= MTI_CH.HSP_HISTORY_NO"
    ''' <summary>
    ''' The base text ends without a trailing space, so every appended piece starts with a space or
    ''' tab. Without one, "HSP_HISTORY_NO" and "WHERE" would run together into a single token.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK2 As String = sqlSel_MTI_HSP_CH _
                                           & " WHERE MTI_CH.HSP_FLG = @HSP_FLG {0}"
    ''' <summary>
    ''' Counts joined department-stay rows whose MAIN_DPM_FLG equals the bound value, one per stay
    ''' rather than one per hospitalization. Example: a hospitalization with stays A, B and C where
    ''' only B carries the flag adds 1. If B and C both carry it, the hospitalization adds 2.
    ''' Whether a hospitalization has exactly one such stay is tested by CHK21, which groups per
    ''' hospitalization and moves the flag from WHERE into a LEFT JOIN so that hospitalizations with
    ''' no flagged stay are not lost.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK3 As String = sqlSel_MTI_HSP_CH _
                                           & " WHERE MTI_CH.MAIN_DPM_FLG = @MAIN_DPM_FLG {0}"
    ''' <summary>
    ''' Counts joined department-stay rows whose OUT_HSP_FLG equals the bound value. A
    ''' hospitalization with no stays, or with stays whose flag is NULL or different, adds nothing,
    ''' because the inner join and the equality both have to hold. Example: a hospitalization whose
    ''' first stay has the flag and whose second does not adds 1. CHK22 tests the same flag per
    ''' hospitalization and counts those with zero or several flagged stays. Summing this count
    ''' therefore does not tell how many hospitalizations have the flag.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK4 As String = sqlSel_MTI_HSP_CH _
                                           & " WHERE MTI_CH.OUT_HSP_FLG = @OUT_HSP_FLG {0}"

    ''' <summary>
    ''' Only admissions whose DEPT_CD exists in MTM_DEPT count, and a NULL code never matches. Two
    ''' master rows with one code would count the admission twice.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK5 As String = sqlSel_MTI_HSP _
                                           & vbTab & "INNER JOIN MTM_DEPT" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_HSP.DEPT_CD" & vbTab & vbTab & "= MTM_DEPT.DEPT_CD" _
                                           & vbTab & "WHERE MTM_DEPT.DEPT_CD IS NOT NULL {0}"
    ''' <summary>
    ''' Only admissions whose WARD_CD exists in MTM_WARD count.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK6 As String = sqlSel_MTI_HSP _
                                           & vbTab & "INNER JOIN MTM_WARD" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_HSP.WARD_CD" & vbTab & vbTab & "= MTM_WARD.WARD_CD" _
                                           & vbTab & "WHERE MTM_WARD.WARD_CD IS NOT NULL {0}"

    ''' <summary>
    ''' A zero, negative or NULL day count is not counted.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK7 As String = sqlSel_MTI_HSP _
                                           & vbTab & "WHERE MTI_HSP.HSP_DAYS > 0 {0}"

    ''' <summary>
    ''' Only doctor codes found as STAFF_CD in XTM_STAFF count, and a NULL DOCTOR_CD never matches.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK8 As String = sqlSel_MTI_HSP _
                                           & vbTab & "INNER JOIN XTM_STAFF" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_HSP.DOCTOR_CD" & vbTab & "= XTM_STAFF.STAFF_CD" _
                                           & vbTab & "WHERE XTM_STAFF.STAFF_CD IS NOT NULL {0}"

    ''' <summary>
    ''' Counts hospitalization rows with an admission date. The test is for presence only, so any
    ''' stored date counts however it compares with the discharge date or the department-stay dates.
    ''' The doubled space before {0} has no effect on the SQL. The filter is a single condition, so
    ''' text put into {0} that begins with OR instead of AND widens the count past rows with a date
    ''' rather than narrowing it.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK9 As String = sqlSel_MTI_HSP _
                                           & vbTab & "WHERE MTI_HSP.HSP_DT IS NOT NULL  {0}"
    ''' <summary>
    ''' Only admissions whose PLAN_EMERGENCY_CD exists in MTM_PLAN_EMERGENCY count.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK10 As String = sqlSel_MTI_HSP _
                                           & vbTab & "INNER JOIN MTM_PLAN_EMERGENCY" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_HSP.PLAN_EMERGENCY_CD" & vbTab & "= MTM_PLAN_EMERGENCY.PLAN_EMERGENCY_CD" _
                                           & vbTab & "WHERE MTM_PLAN_EMERGENCY.PLAN_EMERGENCY_CD IS NOT NULL  {0}"
    ''' <summary>
    ''' Only admissions whose HSP_AIM_CD exists in MTM_HSP_AIM count.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK11 As String = sqlSel_MTI_HSP _
                                           & vbTab & "INNER JOIN MTM_HSP_AIM" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_HSP.HSP_AIM_CD" & vbTab & "= MTM_HSP_AIM.HSP_AIM_CD" _
                                           & vbTab & "WHERE MTM_HSP_AIM.HSP_AIM_CD IS NOT NULL  {0}"
    ''' <summary>
    ''' Only admissions whose HSP_FORM_CD exists in MTM_HSP_FORM count.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK12 As String = sqlSel_MTI_HSP _
                                           & vbTab & "INNER JOIN MTM_HSP_FORM" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_HSP.HSP_FORM_CD" & vbTab & "= MTM_HSP_FORM.HSP_FORM_CD" _
                                           & vbTab & "WHERE MTM_HSP_FORM.HSP_FORM_CD IS NOT NULL  {0}"
    ''' <summary>
    ''' Any non-NULL value counts, whatever it is.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK13 As String = sqlSel_MTI_HSP _
                                           & vbTab & "WHERE MTI_HSP.TAKE_AMBULANCE_CHK IS NOT NULL  {0}"
    ''' <summary>
    ''' Counts hospitalization rows with a discharge date. A row whose OUT_HSP_DT is NULL is not
    ''' counted, so with the same {0} text the difference from sqlSel_MTI_HSP_ALL is the number of
    ''' hospitalizations lacking the date. The same column is compared with operation dates in the
    ''' operation check CHK17, where a NULL discharge date leaves only the day-count branch able to
    ''' match. The presence test made here says nothing about whether the date falls after the
    ''' admission date.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK14 As String = sqlSel_MTI_HSP _
                                           & vbTab & "WHERE MTI_HSP.OUT_HSP_DT IS NOT NULL  {0}"
    ''' <summary>
    ''' Only admissions whose OUT_HSP_OUTCOME_CD exists in MTM_OUT_HSP_OUTCOME count.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK15 As String = sqlSel_MTI_HSP _
                                           & vbTab & "INNER JOIN MTM_OUT_HSP_OUTCOME" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_HSP.OUT_HSP_OUTCOME_CD" & vbTab & "= MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD" _
                                           & vbTab & "WHERE MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD IS NOT NULL  {0}"
    ''' <summary>
    ''' MAIN_DPM_FLG in the ON clause of an inner join filters exactly as it would in WHERE. The
    ''' count is taken per joined disease row. Example: a hospitalization whose main stay has three
    ''' diseases of the matching division adds 3. Diseases whose DISEASE_DIV has no row in
    ''' MTM_DISEASE_DIV never count.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK16 As String = sqlSel_MTI_HSP _
                                           & vbTab & "INNER JOIN MTI_CH" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_HSP.PATIENT_NO" & vbTab & vbTab & "= MTI_CH.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_HSP.HSP_HISTORY_NO" & vbTab & "= MTI_CH.HSP_HISTORY_NO" _
                       & "                 AND MTI_CH.MAIN_DPM_FLG     = @MAIN_DPM_FLG" _
                                           & vbTab & "INNER JOIN MTI_DISEASE" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= MTI_DISEASE.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.HSP_HISTORY_NO" & vbTab & "= MTI_DISEASE.HSP_HISTORY_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.CH_NO" & vbTab & vbTab & vbTab & "= MTI_DISEASE.CH_NO" _
                                           & vbTab & "INNER JOIN MTM_DISEASE_DIV" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_DISEASE.DISEASE_DIV" & vbTab & "= MTM_DISEASE_DIV.DISEASE_DIV_CD" _
                                           & vbTab & "WHERE MTM_DISEASE_DIV.FIXED_CD" & vbTab & vbTab & vbTab & vbTab & "= @FIXED_CD {0}"
    ''' <summary>
    ''' CHK17 to CHK19 count joined disease rows across every stay of the hospitalization. One
    ''' hospitalization adds once for each flagged disease. CHK24 to CHK26 test the same flags but
    ''' count hospitalizations without exactly one flagged disease.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK17 As String = sqlSel_MTI_HSP _
                                           & vbTab & "INNER JOIN MTI_CH" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_HSP.PATIENT_NO" & vbTab & vbTab & "= MTI_CH.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_HSP.HSP_HISTORY_NO" & vbTab & "= MTI_CH.HSP_HISTORY_NO" _
                                           & vbTab & "INNER JOIN MTI_DISEASE" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= MTI_DISEASE.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.HSP_HISTORY_NO" & vbTab & "= MTI_DISEASE.HSP_HISTORY_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.CH_NO" & vbTab & vbTab & vbTab & "= MTI_DISEASE.CH_NO" _
                                           & vbTab & "WHERE MTI_DISEASE.HSP_CHANCE_DISEASE_FLG" & vbTab & "= @HSP_CHANCE_DISEASE_FLG {0}"
    ''' <summary>
    ''' Counts one row per disease whose FLG1 equals the bound value, across all stays of the
    ''' hospitalization.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK18 As String = sqlSel_MTI_HSP _
                                           & vbTab & "INNER JOIN MTI_CH" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_HSP.PATIENT_NO" & vbTab & vbTab & "= MTI_CH.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_HSP.HSP_HISTORY_NO" & vbTab & "= MTI_CH.HSP_HISTORY_NO" _
                                           & vbTab & "INNER JOIN MTI_DISEASE" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= MTI_DISEASE.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.HSP_HISTORY_NO" & vbTab & "= MTI_DISEASE.HSP_HISTORY_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.CH_NO" & vbTab & vbTab & vbTab & "= MTI_DISEASE.CH_NO" _
                                           & vbTab & "WHERE MTI_DISEASE.DISEASE_MED_RES_FLG1" & vbTab & vbTab & "= @DISEASE_MED_RES_FLG1 {0}"
    ''' <summary>
    ''' Counts one row per disease whose FLG2 equals the bound value, across all stays of the
    ''' hospitalization.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK19 As String = sqlSel_MTI_HSP _
                                           & vbTab & "INNER JOIN MTI_CH" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_HSP.PATIENT_NO" & vbTab & vbTab & "= MTI_CH.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_HSP.HSP_HISTORY_NO" & vbTab & "= MTI_CH.HSP_HISTORY_NO" _
                                           & vbTab & "INNER JOIN MTI_DISEASE" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= MTI_DISEASE.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.HSP_HISTORY_NO" & vbTab & "= MTI_DISEASE.HSP_HISTORY_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.CH_NO" & vbTab & vbTab & vbTab & "= MTI_DISEASE.CH_NO" _
                                           & vbTab & "WHERE MTI_DISEASE.DISEASE_MED_RES_FLG2" & vbTab & vbTab & "= @DISEASE_MED_RES_FLG2 {0}"

    ''' <summary>
    ''' Shared head of CHK20 to CHK22. It stops inside the ON clause of the LEFT JOIN on MTI_CH with
    ''' no trailing space. Each user therefore appends its own tab-led AND condition and then the
    ''' footer. XTI_BASICINFO is inner joined, so hospitalizations whose patient has no basic-info
    ''' row drop out before grouping. If a patient had two such rows, every count in the group would
    ''' double and a single match would read as 2.
    ''' </summary>
    Private   Const sqlCnt_MTI_HSP_H As String = " SELECT" _
                                           & vbTab & "COUNT(*) AS COUNTER " _
                                           & " FROM (" _
                                           & vbTab & "SELECT" _
                                           & vbTab & " MTI_HSP.PATIENT_NO" _
                                           & vbTab & ",MTI_HSP.HSP_HISTORY_NO" _
                                           & vbTab & " FROM MTI_HSP " _
                                           & vbTab & "INNER JOIN XTI_BASICINFO " _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_HSP.PATIENT_NO" & vbTab & vbTab & "= XTI_BASICINFO.PATIENT_NO " _
                                           & vbTab & " LEFT JOIN MTI_CH" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_HSP.PATIENT_NO" & vbTab & vbTab & "= MTI_CH.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_HSP.HSP_HISTORY_NO" & vbTab & "= MTI_CH.HSP_HISTORY_NO"
    ''' <summary>
    ''' Shared footer of CHK20 to CHK22. The HAVING keeps hospitalizations whose matched department
    ''' stays number anything other than exactly one. COUNT of a column skips the NULLs the LEFT
    ''' JOIN produces, so an unmatched hospitalization gives 0, not 1. Example: flagged stays
    ''' matched 0 or 2 times are counted, one match is not. The outer COUNT(*) counts these groups,
    ''' so the result is a number of hospitalizations, not of joined rows.
    ''' </summary>
    Private   Const sqlCnt_MTI_HSP_F As String = " WHERE MTI_HSP.PATIENT_NO IS NOT NULL {0}" _
                                           & " GROUP BY" _
                                           & vbTab & " MTI_HSP.PATIENT_NO" _
                                           & vbTab & ",MTI_HSP.HSP_HISTORY_NO" _
                                           & " HAVING COUNT(MTI_CH.PATIENT_NO) = 0 OR COUNT(MTI_CH.PATIENT_NO) > 1" _
                                           & ") AS TMP "

    ''' <summary>
    ''' The flag test sits in the ON clause of the LEFT JOIN rather than in WHERE. A hospitalization
    ''' with no flagged department stay therefore still forms a group whose COUNT of
    ''' MTI_CH.PATIENT_NO is 0, and the HAVING catches it. In WHERE, those groups would disappear
    ''' and only hospitalizations with two or more flagged stays would be counted.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK20 As String = sqlCnt_MTI_HSP_H _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND @HSP_FLG" & vbTab & vbTab & "= MTI_CH.HSP_FLG" _
                                                      & sqlCnt_MTI_HSP_F
    ''' <summary>
    ''' Same zero-or-many test as CHK20, with the main-department flag in the ON clause.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK21 As String = sqlCnt_MTI_HSP_H _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND @MAIN_DPM_FLG" & vbTab & "= MTI_CH.MAIN_DPM_FLG" _
                                                      & sqlCnt_MTI_HSP_F
    ''' <summary>
    ''' Same zero-or-many test as CHK20, with the discharge-department flag in the ON clause.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK22 As String = sqlCnt_MTI_HSP_H _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND @OUT_HSP_FLG" & vbTab & "= MTI_CH.OUT_HSP_FLG" _
                                                      & sqlCnt_MTI_HSP_F
    ''' <summary>
    ''' Tests per hospitalization that its main department stays hold exactly one disease in the
    ''' division with the bound FIXED_CD. It reuses sqlCnt_MTI_HSP_H but writes its own WHERE, GROUP
    ''' BY and HAVING, because the two disease LEFT JOINs must come before WHERE and the shared
    ''' footer begins with WHERE. MTM_DISEASE_DIV.DISEASE_DIV_CD is non-NULL only when stay, disease
    ''' and division all matched, so any broken link adds 0. Example: one main stay with two
    ''' matching diseases gives 2 and is counted. A single matching disease gives 1 and is not.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK23 As String = sqlCnt_MTI_HSP_H _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND @MAIN_DPM_FLG" & vbTab & "= MTI_CH.MAIN_DPM_FLG " _
                                           & " LEFT JOIN MTI_DISEASE" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= MTI_DISEASE.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.HSP_HISTORY_NO" & vbTab & "= MTI_DISEASE.HSP_HISTORY_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.CH_NO" & vbTab & vbTab & vbTab & "= MTI_DISEASE.CH_NO " _
                                           & " LEFT JOIN MTM_DISEASE_DIV" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_DISEASE.DISEASE_DIV" & vbTab & "= MTM_DISEASE_DIV.DISEASE_DIV_CD" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND @FIXED_CD" & vbTab & vbTab & "= MTM_DISEASE_DIV.FIXED_CD" _
                                           & " WHERE MTI_HSP.PATIENT_NO IS NOT NULL {0}" _
                                           & " GROUP BY" _
                                           & vbTab & " MTI_HSP.PATIENT_NO" _
                                           & vbTab & ",MTI_HSP.HSP_HISTORY_NO" _
                                           & " HAVING COUNT(MTM_DISEASE_DIV.DISEASE_DIV_CD) = 0 OR COUNT(MTM_DISEASE_DIV.DISEASE_DIV_CD) > 1" _
                                           & ") AS TMP "

    ''' <summary>
    ''' Same shape as sqlCnt_MTI_HSP_H, but MTI_DISEASE is joined straight to the hospitalization on
    ''' patient and history number only. Diseases from every department stay of one hospitalization
    ''' therefore fall into one group. The head ends inside the LEFT JOIN's ON clause, so users
    ''' append a tab-led AND condition before the footer.
    ''' </summary>
    Private   Const sqlCnt_MTI_HSP_DISEASE_H As String = " SELECT" _
                                           & vbTab & "COUNT(*) AS COUNTER " _
                                           & " FROM (" _
                                           & vbTab & "SELECT" _
                                           & vbTab & " MTI_HSP.PATIENT_NO" _
                                           & vbTab & ",MTI_HSP.HSP_HISTORY_NO" _
                                           & vbTab & " FROM MTI_HSP " _
                                           & vbTab & "INNER JOIN XTI_BASICINFO " _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_HSP.PATIENT_NO" & vbTab & vbTab & "= XTI_BASICINFO.PATIENT_NO " _
                                           & vbTab & " LEFT JOIN MTI_DISEASE" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_HSP.PATIENT_NO" & vbTab & vbTab & "= MTI_DISEASE.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_HSP.HSP_HISTORY_NO" & vbTab & "= MTI_DISEASE.HSP_HISTORY_NO"
    ''' <summary>
    ''' A hospitalization passes only with exactly one matching disease row across all its stays.
    ''' Example: a flagged disease recorded under two stays of the same admission gives 2 and is
    ''' counted. No flagged disease gives 0 and is counted too.
    ''' </summary>
    Private   Const sqlCnt_MTI_HSP_DISEASE_F As String = " WHERE MTI_HSP.PATIENT_NO IS NOT NULL {0}" _
                                           & " GROUP BY" _
                                           & vbTab & " MTI_HSP.PATIENT_NO" _
                                           & vbTab & ",MTI_HSP.HSP_HISTORY_NO" _
                                           & " HAVING COUNT(MTI_DISEASE.PATIENT_NO) = 0 OR COUNT(MTI_DISEASE.PATIENT_NO) > 1" _
                                           & ") AS TMP "
    ''' <summary>
    ''' The flag sits in ON, not WHERE, so hospitalizations with no flagged disease still reach the
    ''' HAVING with a count of 0.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK24 As String = sqlCnt_MTI_HSP_DISEASE_H _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND @HSP_CHANCE_DISEASE_FLG" & vbTab & "= MTI_DISEASE.HSP_CHANCE_DISEASE_FLG" _
                                                      & sqlCnt_MTI_HSP_DISEASE_F
    ''' <summary>
    ''' Same zero-or-many test as CHK24, for FLG1.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK25 As String = sqlCnt_MTI_HSP_DISEASE_H _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND @DISEASE_MED_RES_FLG1" & vbTab & "= MTI_DISEASE.DISEASE_MED_RES_FLG1" _
                                                      & sqlCnt_MTI_HSP_DISEASE_F
    ''' <summary>
    ''' Same zero-or-many test as CHK24, for FLG2.
    ''' </summary>
    Public   Const sqlSel_MTI_HSP_CHK26 As String = sqlCnt_MTI_HSP_DISEASE_H _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND @DISEASE_MED_RES_FLG2" & vbTab & "= MTI_DISEASE.DISEASE_MED_RES_FLG2" _
                                                      & sqlCnt_MTI_HSP_DISEASE_F

    '-----------------------------------------------------------------------
    ' 退院科履歴データ・退院科履歴テーブル
    '-----------------------------------------------------------------------
    Private   Const sqlSel_MTI_CH As String = "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER " _
                                           & " FROM MTI_CH" _
                                           & vbTab & "INNER JOIN MTI_HSP" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= MTI_HSP.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.HSP_HISTORY_NO" & vbTab & "= MTI_HSP.HSP_HISTORY_NO"
    ''' <summary>
    ''' Every department-stay count joins MTI_HSP, so stays without a parent hospitalization are
    ''' never counted, even in this total.
    ''' </summary>
    Public   Const sqlSel_MTI_CH_ALL As String = sqlSel_MTI_CH _
                                           & " WHERE MTI_CH.PATIENT_NO IS NOT NULL {0}"
    ''' <summary>
    ''' Counts department stays whose BYOREKI_NO is filled, the stay-level counterpart of the
    ''' hospitalization check on the same column. The inner join to MTI_HSP on patient and history
    ''' number means a stay adds once for each MTI_HSP row with that key. A stay whose
    ''' hospitalization row is missing adds nothing even when its own BYOREKI_NO is present.
    ''' Example: 12 stays under existing hospitalizations, 9 of them with the number, give 9. The
    ''' result stays at or below sqlSel_MTI_CH_ALL when both receive the same {0} text.
    ''' </summary>
    Public   Const sqlSel_MTI_CH_CHK1 As String = sqlSel_MTI_CH _
                                           & " WHERE MTI_CH.BYOREKI_NO IS NOT NULL {0}"

    ''' <summary>
    ''' The DISTINCT subquery leaves one row per postal code. Joining MTM_ADDRESS directly would
    ''' repeat a stay once for every address row sharing its code. Example: three address rows with
    ''' one code would count that stay 3 times instead of once.
    ''' </summary>
    Public   Const sqlSel_MTI_CH_CHK2 As String = sqlSel_MTI_CH _
                                           & vbTab & "INNER JOIN (SELECT DISTINCT ZIP_CD FROM MTM_ADDRESS) AS MTM_ADDRESS" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.ZIP_CD" & vbTab & vbTab & "= MTM_ADDRESS.ZIP_CD" _
                                           & " WHERE MTM_ADDRESS.ZIP_CD IS NOT NULL {0}"
    ''' <summary>
    ''' Combined with a LEFT JOIN, the IS NOT NULL test on the joined key keeps only stays whose
    ''' AREA_CD is found in MTM_AREA. The count equals that of an inner join. NULL and unknown codes
    ''' are not counted.
    ''' </summary>
    Public   Const sqlSel_MTI_CH_CHK3 As String = sqlSel_MTI_CH _
                                           & vbTab & "LEFT JOIN MTM_AREA" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.AREA_CD" & vbTab & vbTab & "= MTM_AREA.AREA_CD" _
                                           & " WHERE MTM_AREA.AREA_CD IS NOT NULL {0}"
    ''' <summary>
    ''' As with CHK3, the IS NOT NULL on the joined key limits the count to stays whose DEPT_CD is
    ''' found in MTM_DEPT.
    ''' </summary>
    Public   Const sqlSel_MTI_CH_CHK4 As String = sqlSel_MTI_CH _
                                           & vbTab & "LEFT JOIN MTM_DEPT" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.DEPT_CD" & vbTab & vbTab & "= MTM_DEPT.DEPT_CD" _
                                           & " WHERE MTM_DEPT.DEPT_CD IS NOT NULL {0}"
    ''' <summary>
    ''' Counted once per matching ward row. A stay with two main-ward rows adds 2.
    ''' </summary>
    Public   Const sqlSel_MTI_CH_CHK5 As String = sqlSel_MTI_CH _
                                           & vbTab & "INNER JOIN MTI_WARD" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= MTI_WARD.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.HSP_HISTORY_NO" & vbTab & "= MTI_WARD.HSP_HISTORY_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.CH_NO" & vbTab & vbTab & vbTab & "= MTI_WARD.CH_NO" _
                                           & " WHERE MTI_WARD.MAIN_WARD_FLG =@MAIN_WARD_FLG {0}"

    ''' <summary>
    ''' Zero, negative and NULL day counts are not counted.
    ''' </summary>
    Public   Const sqlSel_MTI_CH_CHK6 As String = sqlSel_MTI_CH _
                                           & " WHERE MTI_CH.HSP_DAYS > 0 {0}"
    ''' <summary>
    ''' Both must hold: a MTI_DOCTOR row carrying the main-doctor flag, and a DOCTOR_CD on the stay
    ''' itself. The count is per joined doctor row, so a stay with two main-doctor rows adds 2. The
    ''' parentheses keep the pair intact if the text put into {0} contains OR.
    ''' </summary>
    Public   Const sqlSel_MTI_CH_CHK7 As String = sqlSel_MTI_CH _
                                           & vbTab & "INNER JOIN MTI_DOCTOR" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= MTI_DOCTOR.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.HSP_HISTORY_NO" & vbTab & "= MTI_DOCTOR.HSP_HISTORY_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.CH_NO" & vbTab & vbTab & vbTab & "= MTI_DOCTOR.CH_NO" _
                                           & " WHERE ( MTI_DOCTOR.MAIN_DOCTOR_FLG = @MAIN_DOCTOR_FLG AND MTI_CH.DOCTOR_CD IS NOT NULL ) {0}"

    ''' <summary>
    ''' Counts department stays with a start date. CHK9 also reads START_DT, comparing it with the
    ''' birth date when the start age is 0. A stay missing its start date is therefore lost from
    ''' this count, and it also fails CHK9 when its age is 0. The test here is presence only and
    ''' does not compare the date with the hospitalization's admission date. Stays without a
    ''' matching MTI_HSP row never reach the filter, because the base text inner joins that table.
    ''' </summary>
    Public   Const sqlSel_MTI_CH_CHK8 As String = sqlSel_MTI_CH _
                                           & " WHERE MTI_CH.START_DT IS NOT NULL {0}"
    ''' <summary>
    ''' An age above 0 counts. An age of 0 counts only when the start date equals the birth date,
    ''' that is, admission on the day of birth. A NULL age, or a NULL birth or start date with age
    ''' 0, fails both branches and is not counted. Example: age 0 with a birth date one day before
    ''' the start date is not counted.
    ''' </summary>
    Public   Const sqlSel_MTI_CH_CHK9 As String = sqlSel_MTI_CH _
                                           & vbTab & "INNER JOIN XTI_BASICINFO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= XTI_BASICINFO.PATIENT_NO" _
                                           & " WHERE (MTI_CH.START_DAY_AGE > 0" _
                                           & vbTab & vbTab & "OR (MTI_CH.START_DAY_AGE = 0 AND XTI_BASICINFO.BIRTH_DT = MTI_CH.START_DT)) " _
                                           & " {0}"
    ''' <summary>
    ''' Only stays whose START_CNL_CD exists in MTM_HSP_CNL count.
    ''' </summary>
    Public   Const sqlSel_MTI_CH_CHK10 As String = sqlSel_MTI_CH _
                                           & vbTab & "INNER JOIN MTM_HSP_CNL" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.START_CNL_CD" & vbTab & vbTab & "= MTM_HSP_CNL.HSP_CNL_CD" _
                                           & " WHERE MTM_HSP_CNL.HSP_CNL_CD IS NOT NULL {0}"
    ''' <summary>
    ''' Counts stays whose start route maps to a row with the bound FIXED_CD3. A route code missing
    ''' from MTM_HSP_CNL never counts.
    ''' </summary>
    Public   Const sqlSel_MTI_CH_CHK11 As String = sqlSel_MTI_CH _
                                           & vbTab & "INNER JOIN MTM_HSP_CNL" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.START_CNL_CD" & vbTab & vbTab & "= MTM_HSP_CNL.HSP_CNL_CD" _
                                           & " WHERE MTM_HSP_CNL.FIXED_CD3 = @FIXED_CD3 {0}"
    ''' <summary>
    ''' Counts stays whose start route maps to a row with the bound FIXED_CD.
    ''' </summary>
    Public   Const sqlSel_MTI_CH_CHK12 As String = sqlSel_MTI_CH _
                                           & vbTab & "INNER JOIN MTM_HSP_CNL" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.START_CNL_CD" & vbTab & vbTab & "= MTM_HSP_CNL.HSP_CNL_CD" _
                                           & " WHERE MTM_HSP_CNL.FIXED_CD = @FIXED_CD {0}"
    ''' <summary>
    ''' Counts stays whose START_CNL_CD is found in MTM_HSP_CNL on a row whose FIXED_CD equals the
    ''' bound value. The inner join drops NULL and unknown route codes before the filter applies.
    ''' Two MTM_HSP_CNL rows sharing one HSP_CNL_CD and both carrying the bound FIXED_CD would count
    ''' the stay twice. CHK11 uses the same join but filters on FIXED_CD3, so a route row can
    ''' satisfy one, both or neither of the two checks depending on its two codes and the values
    ''' bound.
    ''' </summary>
    Public   Const sqlSel_MTI_CH_CHK13 As String = sqlSel_MTI_CH _
                                           & vbTab & "INNER JOIN MTM_HSP_CNL" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.START_CNL_CD" & vbTab & vbTab & "= MTM_HSP_CNL.HSP_CNL_CD" _
                                           & " WHERE MTM_HSP_CNL.FIXED_CD = @FIXED_CD {0}"
    ''' <summary>
    ''' Counts department stays with an end date. CHK15 compares this same MTI_CH.END_DT with the
    ''' birth date when the end age is 0. A stay counted as missing here therefore also fails CHK15
    ''' in that case. The column is qualified with MTI_CH because MTI_DISEASE and MTI_OPE also carry
    ''' an END_DT. In the queries that join those tables, an unqualified name would be ambiguous, or
    ''' would read the wrong table once a join is added to this base.
    ''' </summary>
    Public   Const sqlSel_MTI_CH_CHK14 As String = sqlSel_MTI_CH _
                                           & " WHERE MTI_CH.END_DT IS NOT NULL {0}"

    ''' <summary>
    ''' Same rule as CHK9, applied to the end age and end date: 0 is accepted only when the end date
    ''' equals the birth date.
    ''' </summary>
    Public   Const sqlSel_MTI_CH_CHK15 As String = sqlSel_MTI_CH _
                                           & vbTab & "INNER JOIN XTI_BASICINFO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= XTI_BASICINFO.PATIENT_NO" _
                                           & " WHERE (MTI_CH.END_DAY_AGE > 0" & vbTab & "  OR (MTI_CH.END_DAY_AGE = 0 AND XTI_BASICINFO.BIRTH_DT = MTI_CH.END_DT)) " _
                                           & " {0}"
    ''' <summary>
    ''' Only stays whose END_CNL_CD exists in MTM_OUT_HSP_CNL count.
    ''' </summary>
    Public   Const sqlSel_MTI_CH_CHK16 As String = sqlSel_MTI_CH _
                                           & vbTab & "INNER JOIN MTM_OUT_HSP_CNL" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.END_CNL_CD" & vbTab & vbTab & "= MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD" _
                                           & " WHERE MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD IS NOT NULL {0}"
    ''' <summary>
    ''' Counts stays whose discharge route maps to a row with the bound FIXED_CD3.
    ''' </summary>
    Public   Const sqlSel_MTI_CH_CHK17 As String = sqlSel_MTI_CH _
                                           & vbTab & "INNER JOIN MTM_OUT_HSP_CNL" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.END_CNL_CD" & vbTab & vbTab & "= MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD" _
                                           & " WHERE MTM_OUT_HSP_CNL.FIXED_CD3 = @FIXED_CD3 {0}"
    ''' <summary>
    ''' Counts stays whose discharge route maps to a row with the bound FIXED_CD.
    ''' </summary>
    Public   Const sqlSel_MTI_CH_CHK18 As String = sqlSel_MTI_CH _
                                           & vbTab & "INNER JOIN MTM_OUT_HSP_CNL" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.END_CNL_CD" & vbTab & vbTab & "= MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD" _
                                           & " WHERE MTM_OUT_HSP_CNL.FIXED_CD = @FIXED_CD {0}"
    ''' <summary>
    ''' Only stays whose END_OUTCOME_CD exists in MTM_OUT_HSP_OUTCOME count.
    ''' </summary>
    Public   Const sqlSel_MTI_CH_CHK19 As String = sqlSel_MTI_CH _
                                           & vbTab & "INNER JOIN MTM_OUT_HSP_OUTCOME" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.END_OUTCOME_CD" & vbTab & "= MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD" _
                                           & " WHERE MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD IS NOT NULL {0}"
    ''' <summary>
    ''' The bound FIXED_CD sits in the ON clause of an inner join, where it filters exactly as it
    ''' would in WHERE. Only stays whose END_OUTCOME_CD maps to an outcome row with that fixed code
    ''' are counted. The IS NOT NULL on END_OUTCOME_CD adds nothing to that, since a NULL code never
    ''' satisfies the equality in the join. Example: of 20 stays with outcome codes, 3 mapping to
    ''' rows with the bound fixed code give 3. A code missing from MTM_OUT_HSP_OUTCOME never counts.
    ''' </summary>
    Public   Const sqlSel_MTI_CH_CHK20 As String = sqlSel_MTI_CH _
                                           & vbTab & "INNER JOIN MTM_OUT_HSP_OUTCOME" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.END_OUTCOME_CD" & vbTab & "= MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND @FIXED_CD" & vbTab & vbTab & "= MTM_OUT_HSP_OUTCOME.FIXED_CD" _
                                           & " WHERE MTI_CH.END_OUTCOME_CD IS NOT NULL {0}"

    ''' <summary>
    ''' Counted per disease row, so a stay with two diseases in the matching division adds 2.
    ''' Diseases with an unknown DISEASE_DIV never count.
    ''' </summary>
    Public   Const sqlSel_MTI_CH_CHK21 As String = sqlSel_MTI_CH _
                                           & vbTab & "INNER JOIN MTI_DISEASE" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= MTI_DISEASE.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.HSP_HISTORY_NO" & vbTab & "= MTI_DISEASE.HSP_HISTORY_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.CH_NO" & vbTab & vbTab & vbTab & "= MTI_DISEASE.CH_NO" _
                                           & vbTab & "INNER JOIN MTM_DISEASE_DIV" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_DISEASE.DISEASE_DIV" & vbTab & "= MTM_DISEASE_DIV.DISEASE_DIV_CD" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND @FIXED_CD" & vbTab & vbTab & "= MTM_DISEASE_DIV.FIXED_CD" _
                                           & " WHERE MTM_DISEASE_DIV.DISEASE_DIV_CD IS NOT NULL {0}"

    ''' <summary>
    ''' Per-stay counterpart of CHK23: it groups by patient, history and stay number. A stay is
    ''' counted when its diseases hold no division with the bound fixed code, or more than one. Both
    ''' the fixed code and the disease rows sit in LEFT JOIN ON clauses so that stays with no match
    ''' keep a group with count 0. The inner joins to XTI_BASICINFO and MTI_HSP drop stays without a
    ''' patient row or parent hospitalization. Example: a stay with two diseases in the matching
    ''' division gives 2 and is counted.
    ''' </summary>
    Public   Const sqlSel_MTI_CH_CHK22 As String = " SELECT" _
                                           & vbTab & "COUNT(*) AS COUNTER " _
                                           & " FROM (" _
                                           & vbTab & "SELECT" _
                                           & vbTab & " MTI_CH.PATIENT_NO" _
                                           & vbTab & ",MTI_CH.HSP_HISTORY_NO" _
                                           & vbTab & ",MTI_CH.CH_NO" _
                                           & vbTab & " FROM MTI_CH " _
                                           & vbTab & "INNER JOIN XTI_BASICINFO " _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= XTI_BASICINFO.PATIENT_NO " _
                                           & vbTab & "INNER JOIN MTI_HSP" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= MTI_HSP.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.HSP_HISTORY_NO" & vbTab & "= MTI_HSP.HSP_HISTORY_NO" _
                                           & vbTab & " LEFT JOIN MTI_DISEASE" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= MTI_DISEASE.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.HSP_HISTORY_NO" & vbTab & "= MTI_DISEASE.HSP_HISTORY_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.CH_NO" & vbTab & vbTab & vbTab & "= MTI_DISEASE.CH_NO" _
                                           & vbTab & " LEFT JOIN MTM_DISEASE_DIV" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_DISEASE.DISEASE_DIV" & vbTab & "= MTM_DISEASE_DIV.DISEASE_DIV_CD" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND @FIXED_CD" & vbTab & vbTab & "= MTM_DISEASE_DIV.FIXED_CD" _
                                           & " WHERE MTI_CH.PATIENT_NO IS NOT NULL {0}" _
                                           & " GROUP BY" _
                                           & vbTab & " MTI_CH.PATIENT_NO" _
                                           & vbTab & ",MTI_CH.HSP_HISTORY_NO" _
                                           & vbTab & ",MTI_CH.CH_NO" _
                                           & " HAVING COUNT(MTM_DISEASE_DIV.DISEASE_DIV_CD) = 0 OR COUNT(MTM_DISEASE_DIV.DISEASE_DIV_CD) > 1" _
                                           & ") AS TMP "


    '-----------------------------------------------------------------------
    ' 主傷病履歴データ・傷病履歴テーブル
    '-----------------------------------------------------------------------
    Private   Const sqlSel_MTI_DISEASE As String = "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER " _
                                           & " FROM MTI_CH" _
                                           & vbTab & "INNER JOIN MTI_HSP" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= MTI_HSP.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.HSP_HISTORY_NO" & vbTab & "= MTI_HSP.HSP_HISTORY_NO" _
                                           & vbTab & "INNER JOIN MTI_DISEASE" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= MTI_DISEASE.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.HSP_HISTORY_NO" & vbTab & "= MTI_DISEASE.HSP_HISTORY_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.CH_NO" & vbTab & vbTab & vbTab & "= MTI_DISEASE.CH_NO"
    ''' <summary>
    ''' The count is taken from MTI_CH.PATIENT_NO but over joined disease rows. Each disease adds 1,
    ''' and stays without diseases drop out.
    ''' </summary>
    Public   Const sqlSel_MTI_DISEASE_ALL As String = sqlSel_MTI_DISEASE _
                                           & " WHERE MTI_DISEASE.PATIENT_NO IS NOT NULL {0}"
    ''' <summary>
    ''' Counts joined disease rows that carry an ICD10_CD. CHK4 to CHK15 all repeat the ICD10_CD
    ''' test and only add conditions or inner joins, so with the same {0} text each of them is at
    ''' most this count. Example: 50 disease rows, 45 with ICD10_CD, of which 40 also have L_GRP_CD,
    ''' give 45 here and 40 in CHK4. Each row counts through the base joins to MTI_CH and MTI_HSP,
    ''' so a disease whose stay or hospitalization row is missing never appears.
    ''' </summary>
    Public   Const sqlSel_MTI_DISEASE_CHK1 As String = sqlSel_MTI_DISEASE _
                                           & " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL {0}"
    ''' <summary>
    ''' Counts joined disease rows that carry an ICD9_CD. This test does not depend on ICD10_CD, so
    ''' a disease may count here, in CHK1, in both or in neither. Unlike the checks after it, none
    ''' of the group-code checks require ICD9_CD, so this count neither bounds nor is bounded by
    ''' them. Example: 50 rows, 45 with ICD10_CD and 30 with ICD9_CD, give 30 here whatever the
    ''' overlap between the two sets.
    ''' </summary>
    Public   Const sqlSel_MTI_DISEASE_CHK2 As String = sqlSel_MTI_DISEASE _
                                           & " WHERE MTI_DISEASE.ICD9_CD IS NOT NULL {0}"
    ''' <summary>
    ''' Counts joined disease rows with a DEATH_GRP_CD, whatever their death flag. CHK17 requires
    ''' this same column together with DEATH_DISEASE_FLG, so with the same {0} text it is never
    ''' larger than this count or CHK16. Example: 8 rows with the group code, 5 of which carry the
    ''' bound death flag, give 8 here and 5 in CHK17. No ICD10_CD is required, so this count is not
    ''' bounded by CHK1.
    ''' </summary>
    Public   Const sqlSel_MTI_DISEASE_CHK3 As String = sqlSel_MTI_DISEASE _
                                           & " WHERE MTI_DISEASE.DEATH_GRP_CD IS NOT NULL {0}"
    ''' <summary>
    ''' CHK4 to CHK10 also require ICD10_CD, so each of these counts is never larger than CHK1's.
    ''' </summary>
    Public   Const sqlSel_MTI_DISEASE_CHK4 As String = sqlSel_MTI_DISEASE _
                                           & " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL  " _
                                           & " AND MTI_DISEASE.L_GRP_CD IS NOT NULL {0}"
    ''' <summary>
    ''' Counts disease rows with both ICD10_CD and M_GRP_CD. The trailing spaces after the first IS
    ''' NOT NULL and the leading space before AND keep the two tests apart. The two conditions stand
    ''' without parentheses. Text in {0} such as "OR x" therefore parses as (ICD10 AND M_GRP AND …)
    ''' OR x, and x alone admits rows without an ICD10_CD. The same holds for CHK4 to CHK15.
    ''' Example: rows 45 with ICD10_CD, 38 of those with M_GRP_CD, give 38.
    ''' </summary>
    Public   Const sqlSel_MTI_DISEASE_CHK5 As String = sqlSel_MTI_DISEASE _
                                           & " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL  " _
                                           & " AND MTI_DISEASE.M_GRP_CD IS NOT NULL {0}"
    ''' <summary>
    ''' Counts disease rows with both ICD10_CD and S_GRP_CD. The group-code checks do not depend on
    ''' one another. A disease with S_GRP_CD but no L_GRP_CD or M_GRP_CD counts here and not in CHK4
    ''' or CHK5, so this count may exceed theirs. Each test is for presence only and does not check
    ''' that the code belongs to the larger groups. The only bound that holds is CHK1's, which all
    ''' of these repeat.
    ''' </summary>
    Public   Const sqlSel_MTI_DISEASE_CHK6 As String = sqlSel_MTI_DISEASE _
                                           & " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL  " _
                                           & " AND MTI_DISEASE.S_GRP_CD IS NOT NULL {0}"
    ''' <summary>
    ''' Counts disease rows with both ICD10_CD and GRP300_CD. Like the other group checks, it tests
    ''' only that the column holds a value. It does not look the code up in any master table, so an
    ''' unknown code still counts. Example: 45 rows with ICD10_CD, 44 with a GRP300_CD of any value,
    ''' give 44. A disease without an ICD10_CD never counts here even when GRP300_CD is filled, so
    ''' filling group codes alone cannot raise this count.
    ''' </summary>
    Public   Const sqlSel_MTI_DISEASE_CHK7 As String = sqlSel_MTI_DISEASE _
                                           & " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL  " _
                                           & " AND MTI_DISEASE.GRP300_CD IS NOT NULL {0}"
    ''' <summary>
    ''' Counts disease rows with both ICD10_CD and A_GRP_CD. The count is per disease row across all
    ''' department stays, so a hospitalization whose stays list five diseases can add up to 5. The
    ''' filter after WHERE reads only MTI_DISEASE columns. The joins to MTI_CH and MTI_HSP serve
    ''' only to drop diseases whose stay or hospitalization row is missing and to let {0} refer to
    ''' their columns.
    ''' </summary>
    Public   Const sqlSel_MTI_DISEASE_CHK8 As String = sqlSel_MTI_DISEASE _
                                           & " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL  " _
                                           & " AND MTI_DISEASE.A_GRP_CD IS NOT NULL {0}"
    ''' <summary>
    ''' Counts disease rows with both ICD10_CD and B_GRP_CD. The shape is the same as CHK8 and
    ''' CHK10: only the second column name differs. A new group-code check therefore needs its own
    ''' constant built on sqlSel_MTI_DISEASE, with the two IS NOT NULL terms and a trailing {0}. A
    ''' caller that formats this text with String.Format and no argument for {0} gets an exception,
    ''' so even an empty filter must be passed.
    ''' </summary>
    Public   Const sqlSel_MTI_DISEASE_CHK9 As String = sqlSel_MTI_DISEASE _
                                           & " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL  " _
                                           & " AND MTI_DISEASE.B_GRP_CD IS NOT NULL {0}"
    ''' <summary>
    ''' Counts disease rows with both ICD10_CD and C_GRP_CD. This is the last of the group-code
    ''' checks. It tests presence only, so a code that appears in no master table still counts. With
    ''' the same {0} text the result is at most CHK1. Example: CHK1 giving 45 and 12 of those rows
    ''' carrying C_GRP_CD give 12. The surrounding queries follow the same rule, so a filled
    ''' C_GRP_CD alone, without an ICD10_CD, adds nothing.
    ''' </summary>
    Public   Const sqlSel_MTI_DISEASE_CHK10 As String = sqlSel_MTI_DISEASE _
                                           & " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL  " _
                                           & " AND MTI_DISEASE.C_GRP_CD IS NOT NULL {0}"
    ''' <summary>
    ''' The filter is on ICD10_CD. The inner join additionally drops diseases whose DISEASE_DIV is
    ''' not found in MTM_DISEASE_DIV.
    ''' </summary>
    Public   Const sqlSel_MTI_DISEASE_CHK11 As String = sqlSel_MTI_DISEASE _
                                           & vbTab & "INNER JOIN MTM_DISEASE_DIV" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_DISEASE.DISEASE_DIV" & vbTab & "= MTM_DISEASE_DIV.DISEASE_DIV_CD" _
                                           & " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL {0}"
    ''' <summary>
    ''' Diseases whose DISEASE_OUTCOME_CD is not in MTM_DISEASE_OUTCOME drop out through the inner
    ''' join.
    ''' </summary>
    Public   Const sqlSel_MTI_DISEASE_CHK12 As String = sqlSel_MTI_DISEASE _
                                           & vbTab & "INNER JOIN MTM_DISEASE_OUTCOME" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_DISEASE.DISEASE_OUTCOME_CD" & vbTab & "= MTM_DISEASE_OUTCOME.DISEASE_OUTCOME_CD" _
                                           & " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL {0}"
    ''' <summary>
    ''' Like CHK4 to CHK10, it requires ICD10_CD, so the count never exceeds CHK1's.
    ''' </summary>
    Public   Const sqlSel_MTI_DISEASE_CHK13 As String = sqlSel_MTI_DISEASE _
                                           & " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL  " _
                                           & " AND MTI_DISEASE.ONSET_DT IS NOT NULL {0}"
    ''' <summary>
    ''' Counts disease rows with both ICD10_CD and a diagnosis date. The date is tested for presence
    ''' only and is not compared with ONSET_DT or with the stay's dates. A disease diagnosed before
    ''' its recorded onset still counts. Like CHK13 and CHK15, the result is bounded by CHK1.
    ''' Example: 45 coded diseases, 41 of them with DIAGNOSIS_DT, give 41, whether or not those same
    ''' rows also have an onset date.
    ''' </summary>
    Public   Const sqlSel_MTI_DISEASE_CHK14 As String = sqlSel_MTI_DISEASE _
                                           & " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL  " _
                                           & " AND MTI_DISEASE.DIAGNOSIS_DT IS NOT NULL {0}"
    ''' <summary>
    ''' Counts disease rows with both ICD10_CD and an end date. The column is qualified as
    ''' MTI_DISEASE.END_DT because MTI_CH, which is joined in the base text, also has an END_DT.
    ''' Without the qualifier the name would be ambiguous in this query. The test reads the
    ''' disease's own end date, not the department stay's, so a stay with an end date contributes
    ''' nothing here unless its diseases carry one too.
    ''' </summary>
    Public   Const sqlSel_MTI_DISEASE_CHK15 As String = sqlSel_MTI_DISEASE _
                                           & " WHERE MTI_DISEASE.ICD10_CD IS NOT NULL  " _
                                           & " AND MTI_DISEASE.END_DT IS NOT NULL {0}"
    ''' <summary>
    ''' Counts disease rows whose DEATH_DISEASE_FLG equals the bound value. A NULL flag never equals
    ''' it, and no ICD10_CD is required, so this count is not bounded by CHK1. With the same {0},
    ''' CHK17 is bounded by it. The death checks later in the class reuse this flag and add an
    ''' outcome condition, so their counts are per disease row restricted to stays whose outcome
    ''' maps to the bound fixed code.
    ''' </summary>
    Public   Const sqlSel_MTI_DISEASE_CHK16 As String = sqlSel_MTI_DISEASE _
                                           & " WHERE MTI_DISEASE.DEATH_DISEASE_FLG =@DEATH_DISEASE_FLG {0}"
    ''' <summary>
    ''' A subset of CHK16, so it is never larger.
    ''' </summary>
    Public   Const sqlSel_MTI_DISEASE_CHK17 As String = sqlSel_MTI_DISEASE _
                                           & " WHERE MTI_DISEASE.DEATH_DISEASE_FLG =@DEATH_DISEASE_FLG  " _
                                           & " AND MTI_DISEASE.DEATH_GRP_CD IS NOT NULL {0}"
    ''' <summary>
    ''' Counts disease rows whose DEATH_CAUSE_FLG equals the bound value. It is independent of
    ''' CHK16, so one disease can count in both, either or neither. CHK19 adds CAUSE_DEATH_GRP_CD, a
    ''' different column from the DEATH_GRP_CD that CHK17 adds. Example: 6 rows with the bound cause
    ''' flag, 4 of them with CAUSE_DEATH_GRP_CD, give 6 here and 4 in CHK19.
    ''' </summary>
    Public   Const sqlSel_MTI_DISEASE_CHK18 As String = sqlSel_MTI_DISEASE _
                                           & " WHERE MTI_DISEASE.DEATH_CAUSE_FLG =@DEATH_CAUSE_FLG {0}"
    ''' <summary>
    ''' A subset of CHK18, so it is never larger.
    ''' </summary>
    Public   Const sqlSel_MTI_DISEASE_CHK19 As String = sqlSel_MTI_DISEASE _
                                           & " WHERE MTI_DISEASE.DEATH_CAUSE_FLG =@DEATH_CAUSE_FLG  " _
                                           & " AND MTI_DISEASE.CAUSE_DEATH_GRP_CD IS NOT NULL {0}"

    '-----------------------------------------------------------------------
    ' 手術データ・手術テーブル
    '-----------------------------------------------------------------------
    Private   Const sqlSel_MTI_OPE As String = "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER " _
                                           & " FROM MTI_CH" _
                                           & vbTab & "INNER JOIN MTI_HSP" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= MTI_HSP.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.HSP_HISTORY_NO" & vbTab & "= MTI_HSP.HSP_HISTORY_NO" _
                                           & vbTab & "INNER JOIN MTI_OPE" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= MTI_OPE.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.HSP_HISTORY_NO" & vbTab & "= MTI_OPE.HSP_HISTORY_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.CH_NO" & vbTab & vbTab & vbTab & "= MTI_OPE.CH_NO"
    ''' <summary>
    ''' Counted per operation row. A stay with two operations adds 2, and stays without operations
    ''' drop out.
    ''' </summary>
    Public   Const sqlSel_MTI_OPE_ALL As String = sqlSel_MTI_OPE _
                                           & vbTab & "WHERE MTI_OPE.PATIENT_NO IS NOT NULL {0}"
    ''' <summary>
    ''' Counts joined operation rows with an ICD9CM_CD. The base text ends inside the join's ON
    ''' clause, and every operation check begins its WHERE with a tab so that the keyword does not
    ''' run into CH_NO. The count runs over MTI_CH.PATIENT_NO but per operation row. Example: one
    ''' stay with three operations, two of them coded, adds 2. The remaining operation checks do not
    ''' require ICD9CM_CD, so each may exceed this count.
    ''' </summary>
    Public   Const sqlSel_MTI_OPE_CHK1 As String = sqlSel_MTI_OPE _
                                           & vbTab & "WHERE MTI_OPE.ICD9CM_CD IS NOT NULL {0}"
    ''' <summary>
    ''' Counts operation rows with an L_GRP_CD. Unlike the disease group checks, this test stands
    ''' alone and does not require ICD9CM_CD. An operation with a group code and no ICD9CM_CD counts
    ''' here but not in CHK1. The column is qualified with MTI_OPE so that the test reads the
    ''' operation row, not a same-named column of another table that could be joined through {0}.
    ''' </summary>
    Public   Const sqlSel_MTI_OPE_CHK2 As String = sqlSel_MTI_OPE _
                                           & vbTab & "WHERE MTI_OPE.L_GRP_CD IS NOT NULL {0}"
    ''' <summary>
    ''' Counts operation rows with an M_GRP_CD. The test is for presence only. It does not depend on
    ''' L_GRP_CD, so an operation with only a middle group code counts here and not in CHK2.
    ''' Example: 30 operations, 25 with L_GRP_CD and 27 with M_GRP_CD, give 27 here even though the
    ''' larger group is filled less often.
    ''' </summary>
    Public   Const sqlSel_MTI_OPE_CHK3 As String = sqlSel_MTI_OPE _
                                           & vbTab & "WHERE MTI_OPE.M_GRP_CD IS NOT NULL {0}"
    ''' <summary>
    ''' Counts operation rows with a DIGS3_GRP_CD. Like the other operation group checks, it tests
    ''' presence on the operation row alone. Every stay and hospitalization condition comes from the
    ''' base joins or from {0}. An operation whose CH_NO matches no MTI_CH row of its patient and
    ''' history number is never counted. The inner join drops it before the WHERE is evaluated.
    ''' </summary>
    Public   Const sqlSel_MTI_OPE_CHK4 As String = sqlSel_MTI_OPE _
                                           & vbTab & "WHERE MTI_OPE.DIGS3_GRP_CD IS NOT NULL {0}"
    ''' <summary>
    ''' Counts operation rows with an operation date. CHK12 and CHK17 compare OPE_DT with the
    ''' hospitalization's admission and discharge dates. An operation missing from this count can
    ''' still pass those two checks, but only through their day-count branch. Example: an operation
    ''' with no OPE_DT and PRE_OPE_DAYS of 2 counts in CHK12 but not here.
    ''' </summary>
    Public   Const sqlSel_MTI_OPE_CHK5 As String = sqlSel_MTI_OPE _
                                           & vbTab & "WHERE MTI_OPE.OPE_DT IS NOT NULL {0}"
    ''' <summary>
    ''' Counts operation rows with a start time. The test is independent of OPE_DT, so a time
    ''' without a date, or a date without a time, counts in only one of CHK5 and CHK6. Example: 30
    ''' operations, 28 with a date and 26 with a time, leave the overlap unknown from these two
    ''' counts alone. Neither check compares the time with END_TIME.
    ''' </summary>
    Public   Const sqlSel_MTI_OPE_CHK6 As String = sqlSel_MTI_OPE _
                                           & vbTab & "WHERE MTI_OPE.OPE_TIME IS NOT NULL {0}"
    ''' <summary>
    ''' Counts operation rows with an end date. The qualifier MTI_OPE is needed because MTI_CH,
    ''' joined in the base text, also has an END_DT. Dropping it would make the name ambiguous in
    ''' this query. The date is tested for presence only and is not compared with OPE_DT, so an end
    ''' date earlier than the start date still counts.
    ''' </summary>
    Public   Const sqlSel_MTI_OPE_CHK7 As String = sqlSel_MTI_OPE _
                                           & vbTab & "WHERE MTI_OPE.END_DT IS NOT NULL {0}"
    ''' <summary>
    ''' Counts operation rows with an end time. It is independent of END_DT and OPE_TIME, so each of
    ''' those four date and time columns has its own count and can differ from the others. Example:
    ''' an operation with OPE_TIME and END_TIME but no dates counts in CHK6 and CHK8 only.
    ''' </summary>
    Public   Const sqlSel_MTI_OPE_CHK8 As String = sqlSel_MTI_OPE _
                                           & vbTab & "WHERE MTI_OPE.END_TIME IS NOT NULL {0}"
    ''' <summary>
    ''' Counts operation rows whose SPT_DISEASE_NM holds a value. The test is for presence only, and
    ''' the value is not looked up against MTI_DISEASE or any master table, so any stored text
    ''' counts. The count is per operation row, like the rest of this section, so a stay whose
    ''' operations all carry the name adds as many as it has operations.
    ''' </summary>
    Public   Const sqlSel_MTI_OPE_CHK9 As String = sqlSel_MTI_OPE _
                                           & vbTab & "WHERE MTI_OPE.SPT_DISEASE_NM IS NOT NULL {0}"
    ''' <summary>
    ''' Counts operation rows with OPE_REQUIRED_TIME filled. The stored duration is not checked
    ''' against OPE_TIME and END_TIME, so a value that disagrees with the start and end times still
    ''' counts. Example: 30 operations, 29 with a required time, give 29 whatever those times are.
    ''' The result, like every operation count here, is limited to operations whose stay and
    ''' hospitalization rows exist.
    ''' </summary>
    Public   Const sqlSel_MTI_OPE_CHK10 As String = sqlSel_MTI_OPE _
                                           & vbTab & "WHERE MTI_OPE.OPE_REQUIRED_TIME IS NOT NULL {0}"
    ''' <summary>
    ''' EXISTS counts each operation once however many doctor rows it has. Example: three doctors on
    ''' one operation still add 1. A join to MTI_OPE_DOCTOR would have added 3.
    ''' </summary>
    Public   Const sqlSel_MTI_OPE_CHK11 As String = sqlSel_MTI_OPE _
                                           & vbTab & "WHERE EXISTS ( SELECT * FROM MTI_OPE_DOCTOR" _
                                           & vbTab & vbTab & vbTab & vbTab & "  WHERE MTI_OPE_DOCTOR.PATIENT_NO" & vbTab & vbTab & "= MTI_OPE.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_OPE_DOCTOR.HSP_HISTORY_NO" & vbTab & "= MTI_OPE.HSP_HISTORY_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_OPE_DOCTOR.CH_NO" & vbTab & vbTab & vbTab & "= MTI_OPE.CH_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_OPE_DOCTOR.OPE_SERIAL_NO" & vbTab & "= MTI_OPE.OPE_SERIAL_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & ") {0}"

    ''' <summary>
    ''' Pre-operative days above 0 count. So does an operation on the admission date, where 0 days
    ''' is the expected value. A NULL day count, or a NULL operation or admission date, is only
    ''' counted when the day count is above 0. The inner join to MTM_OPE_DIV also drops operations
    ''' whose division is not in that table, even though the test is on days.
    ''' </summary>
    Public   Const sqlSel_MTI_OPE_CHK12 As String = sqlSel_MTI_OPE _
                                           & vbTab & "INNER JOIN MTM_OPE_DIV" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_OPE.OPE_DIV" & vbTab & vbTab & vbTab & "= MTM_OPE_DIV.OPE_DIV_CD" _
                                           & vbTab & "WHERE (MTI_OPE.PRE_OPE_DAYS > 0 " _
                                           & vbTab & "   OR  MTI_OPE.OPE_DT = MTI_HSP.HSP_DT) {0}"

    ''' <summary>
    ''' Only operations whose OPE_DIV exists in MTM_OPE_DIV count.
    ''' </summary>
    Public   Const sqlSel_MTI_OPE_CHK13 As String = sqlSel_MTI_OPE _
                                           & vbTab & "INNER JOIN MTM_OPE_DIV" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_OPE.OPE_DIV" & vbTab & vbTab & vbTab & "= MTM_OPE_DIV.OPE_DIV_CD" _
                                           & vbTab & "WHERE MTI_OPE.OPE_DIV IS NOT NULL {0}"
    ''' <summary>
    ''' ANESTHESIA_DIV1 must exist as ANESTHESIA_CD in MTM_ANESTHESIA.
    ''' </summary>
    Public   Const sqlSel_MTI_OPE_CHK14 As String = sqlSel_MTI_OPE _
                                           & vbTab & "INNER JOIN MTM_ANESTHESIA" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_OPE.ANESTHESIA_DIV1" & vbTab & vbTab & vbTab & "= MTM_ANESTHESIA.ANESTHESIA_CD" _
                                           & vbTab & "WHERE MTI_OPE.ANESTHESIA_DIV1 IS NOT NULL {0}"
    ''' <summary>
    ''' ASST_DIV1 must exist in MTM_OPE_ASST_DIV.
    ''' </summary>
    Public   Const sqlSel_MTI_OPE_CHK15 As String = sqlSel_MTI_OPE _
                                           & vbTab & "INNER JOIN MTM_OPE_ASST_DIV" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_OPE.ASST_DIV1" & vbTab & vbTab & vbTab & "= MTM_OPE_ASST_DIV.OPE_ASST_DIV_CD" _
                                           & vbTab & "WHERE MTI_OPE.ASST_DIV1 IS NOT NULL {0}"
    ''' <summary>
    ''' ASST_DIV2 is checked against its own table, MTM_OPE_ASST_DIV2, not the one used for
    ''' ASST_DIV1.
    ''' </summary>
    Public   Const sqlSel_MTI_OPE_CHK16 As String = sqlSel_MTI_OPE _
                                           & vbTab & "INNER JOIN MTM_OPE_ASST_DIV2" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_OPE.ASST_DIV2" & vbTab & vbTab & vbTab & "= MTM_OPE_ASST_DIV2.OPE_ASST_DIV_CD" _
                                           & vbTab & "WHERE MTI_OPE.ASST_DIV2 IS NOT NULL {0}"

    ''' <summary>
    ''' Mirror of CHK12 for post-operative days, with the discharge date in place of the admission
    ''' date. A stay with no OUT_HSP_DT counts only when AFTER_OPE_DAYS is above 0. Operations whose
    ''' division is not in MTM_OPE_DIV are not counted.
    ''' </summary>
    Public   Const sqlSel_MTI_OPE_CHK17 As String = sqlSel_MTI_OPE _
                                           & vbTab & "INNER JOIN MTM_OPE_DIV" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_OPE.OPE_DIV" & vbTab & vbTab & vbTab & "= MTM_OPE_DIV.OPE_DIV_CD" _
                                           & vbTab & "WHERE (MTI_OPE.AFTER_OPE_DAYS > 0 " _
                                           & vbTab & "   OR  MTI_OPE.OPE_DT = MTI_HSP.OUT_HSP_DT) {0}"
    ''' <summary>
    ''' Counts operation rows with a SCORE_CD. The code is tested for presence only. No master table
    ''' is joined to check it, unlike the division and anesthesia checks above, so an unknown code
    ''' still counts. The WHERE begins with a tab, as in every operation check. That tab keeps it
    ''' apart from the base text, which ends at MTI_OPE.CH_NO.
    ''' </summary>
    Public   Const sqlSel_MTI_OPE_CHK18 As String = sqlSel_MTI_OPE _
                                           & vbTab & "WHERE MTI_OPE.SCORE_CD IS NOT NULL {0}"
    ''' <summary>
    ''' Counts operation rows whose REMARKS1 is not NULL. Any stored value counts, since no length
    ''' or content is tested. The check is independent of REMARKS2, so an operation with only the
    ''' second remark counts in CHK20 and not here. Example: 30 operations, 10 with REMARKS1 and 4
    ''' with REMARKS2, give 10 here and 4 in CHK20.
    ''' </summary>
    Public   Const sqlSel_MTI_OPE_CHK19 As String = sqlSel_MTI_OPE _
                                           & vbTab & "WHERE MTI_OPE.REMARKS1 IS NOT NULL {0}"
    ''' <summary>
    ''' Counts operation rows whose REMARKS2 is not NULL. It is the last operation check. Like the
    ''' others, it ends with {0} directly after its single condition, so filter text passed in must
    ''' start with a connective such as AND. Omitting the format argument altogether leaves the
    ''' braces in the text, where they are not valid SQL.
    ''' </summary>
    Public   Const sqlSel_MTI_OPE_CHK20 As String = sqlSel_MTI_OPE _
                                           & vbTab & "WHERE MTI_OPE.REMARKS2 IS NOT NULL {0}"

    '-----------------------------------------------------------------------
    ' 診察・処置歴データ・診察処置歴テーブル
    '-----------------------------------------------------------------------
    Private   Const sqlSel_MTI_CARE As String = "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER " _
                                           & " FROM MTI_CH" _
                                           & vbTab & "INNER JOIN MTI_HSP" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= MTI_HSP.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.HSP_HISTORY_NO" & vbTab & "= MTI_HSP.HSP_HISTORY_NO" _
                                           & vbTab & "INNER JOIN MTI_CARE" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= MTI_CARE.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.HSP_HISTORY_NO" & vbTab & "= MTI_CARE.HSP_HISTORY_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.CH_NO" & vbTab & vbTab & vbTab & "= MTI_CARE.CH_NO"
    ''' <summary>
    ''' Counted per treatment row. Stays without treatment rows drop out.
    ''' </summary>
    Public   Const sqlSel_MTI_CARE_ALL As String = sqlSel_MTI_CARE _
                                           & vbTab & "WHERE MTI_CARE.PATIENT_NO IS NOT NULL {0}"
    ''' <summary>
    ''' Counts treatment rows with an ICD9CM_CD. The tabs around WHERE are whitespace to SQL and
    ''' change nothing in how the filter is read. The count runs per treatment row joined through
    ''' MTI_CH and MTI_HSP. Example: a stay with four treatments, three of them coded, adds 3. The
    ''' other treatment checks test their own columns and do not require this code.
    ''' </summary>
    Public   Const sqlSel_MTI_CARE_CHK1 As String = sqlSel_MTI_CARE _
                                           & vbTab & "WHERE " & vbTab & vbTab & "MTI_CARE.ICD9CM_CD IS NOT NULL  {0}"
    ''' <summary>
    ''' Counts treatment rows with an L_GRP_CD. The test is presence on MTI_CARE alone, independent
    ''' of ICD9CM_CD. A treatment can therefore count here without counting in CHK1. The qualifier
    ''' MTI_CARE keeps the test on the treatment row even if {0} brings in another table that has a
    ''' column of the same name.
    ''' </summary>
    Public   Const sqlSel_MTI_CARE_CHK2 As String = sqlSel_MTI_CARE _
                                           & vbTab & "WHERE " & vbTab & vbTab & "MTI_CARE.L_GRP_CD IS NOT NULL  {0}"
    ''' <summary>
    ''' Counts treatment rows with an M_GRP_CD. The test does not depend on L_GRP_CD, so the middle
    ''' group count may exceed the large group count. Example: 20 treatments, 15 with L_GRP_CD and
    ''' 17 with M_GRP_CD, give 17. Only treatments whose stay and hospitalization rows exist reach
    ''' the filter.
    ''' </summary>
    Public   Const sqlSel_MTI_CARE_CHK3 As String = sqlSel_MTI_CARE _
                                           & vbTab & "WHERE " & vbTab & vbTab & "MTI_CARE.M_GRP_CD IS NOT NULL  {0}"
    ''' <summary>
    ''' Counts treatment rows with a DIGS3_GRP_CD. It is the last of the group-code checks for
    ''' treatments. The value is tested for presence only and is not looked up in a master table,
    ''' unlike CHK6 and CHK7, which join MTM_CARE_ASST_DIV and MTM_CARE_DIV and count only codes
    ''' found there.
    ''' </summary>
    Public   Const sqlSel_MTI_CARE_CHK4 As String = sqlSel_MTI_CARE _
                                           & vbTab & "WHERE " & vbTab & vbTab & "MTI_CARE.DIGS3_GRP_CD IS NOT NULL  {0}"
    ''' <summary>
    ''' Counts treatment rows with a CARE_DT. The date is tested for presence only and is not
    ''' compared with the stay's START_DT or END_DT, so a date outside the stay still counts. The
    ''' doubled space before {0} has no effect. As in every treatment check, text placed in {0}
    ''' continues this single condition.
    ''' </summary>
    Public   Const sqlSel_MTI_CARE_CHK5 As String = sqlSel_MTI_CARE _
                                           & vbTab & "WHERE " & vbTab & vbTab & "MTI_CARE.CARE_DT IS NOT NULL  {0}"

    ''' <summary>
    ''' The IS NOT NULL on the joined key keeps only treatment rows whose ASST_DIV is found in
    ''' MTM_CARE_ASST_DIV. Rows with a NULL or unknown code drop out despite the LEFT JOIN.
    ''' </summary>
    Public   Const sqlSel_MTI_CARE_CHK6 As String = sqlSel_MTI_CARE _
                                           & vbTab & vbTab & vbTab & "LEFT JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_CARE_ASST_DIV " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CARE.ASST_DIV = MTM_CARE_ASST_DIV.CARE_ASST_DIV_CD " _
                                           & vbTab & "WHERE " _
                                           & vbTab & vbTab & "MTM_CARE_ASST_DIV.CARE_ASST_DIV_CD IS NOT NULL  {0}"

    ''' <summary>
    ''' Same pattern: only treatment rows whose CARE_DIV exists in MTM_CARE_DIV are counted.
    ''' </summary>
    Public   Const sqlSel_MTI_CARE_CHK7 As String = sqlSel_MTI_CARE _
                                           & vbTab & vbTab & vbTab & "LEFT JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_CARE_DIV " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CARE.CARE_DIV = MTM_CARE_DIV.CARE_DIV_CD " _
                                           & vbTab & "WHERE " _
                                           & vbTab & vbTab & "MTM_CARE_DIV.CARE_DIV_CD IS NOT NULL  {0}"

    '-----------------------------------------------------------------------
    ' 検査データ・検査テーブル
    '-----------------------------------------------------------------------
    Private   Const sqlSel_MTI_TEST As String = "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER " _
                                           & " FROM MTI_CH" _
                                           & vbTab & "INNER JOIN MTI_HSP" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= MTI_HSP.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.HSP_HISTORY_NO" & vbTab & "= MTI_HSP.HSP_HISTORY_NO" _
                                           & vbTab & "INNER JOIN MTI_TEST" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= MTI_TEST.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.HSP_HISTORY_NO" & vbTab & "= MTI_TEST.HSP_HISTORY_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.CH_NO" & vbTab & vbTab & vbTab & "= MTI_TEST.CH_NO"
    ''' <summary>
    ''' Counted per test row. Stays without test rows drop out.
    ''' </summary>
    Public   Const sqlSel_MTI_TEST_ALL As String = sqlSel_MTI_TEST _
                                           & vbTab & "WHERE MTI_TEST.PATIENT_NO IS NOT NULL {0}"
    ''' <summary>
    ''' Counts test rows with an ICD9CM_CD. The base text joins MTI_TEST through MTI_CH and MTI_HSP
    ''' in the same way as the treatment base, so the count is per test row. Example: a stay with
    ''' five tests, four of them coded, adds 4. Tests whose stay row is missing never count.
    ''' </summary>
    Public   Const sqlSel_MTI_TEST_CHK1 As String = sqlSel_MTI_TEST _
                                           & vbTab & "WHERE " & vbTab & vbTab & "MTI_TEST.ICD9CM_CD IS NOT NULL  {0}"
    ''' <summary>
    ''' Counts test rows with an L_GRP_CD. The test is independent of ICD9CM_CD and reads only the
    ''' MTI_TEST row. With the same {0} text, it may be larger or smaller than CHK1. The qualifier
    ''' keeps the test on MTI_TEST, since MTI_CARE, MTI_OPE and MTI_DISEASE carry the same column
    ''' name in their own checks.
    ''' </summary>
    Public   Const sqlSel_MTI_TEST_CHK2 As String = sqlSel_MTI_TEST _
                                           & vbTab & "WHERE " & vbTab & vbTab & "MTI_TEST.L_GRP_CD IS NOT NULL  {0}"
    ''' <summary>
    ''' Counts test rows with an M_GRP_CD, independent of L_GRP_CD. Example: 25 tests, 20 with
    ''' L_GRP_CD and 22 with M_GRP_CD, give 22 here and 20 in CHK2. The code is not looked up in any
    ''' master table, so any stored value counts.
    ''' </summary>
    Public   Const sqlSel_MTI_TEST_CHK3 As String = sqlSel_MTI_TEST _
                                           & vbTab & "WHERE " & vbTab & vbTab & "MTI_TEST.M_GRP_CD IS NOT NULL  {0}"
    ''' <summary>
    ''' Counts test rows with a DIGS3_GRP_CD. As with the other group checks for tests, presence
    ''' alone is tested. The master-table checks are CHK6 and CHK7, which join MTM_TEST_ASST_DIV and
    ''' MTM_TEST_DIV and count only codes found there.
    ''' </summary>
    Public   Const sqlSel_MTI_TEST_CHK4 As String = sqlSel_MTI_TEST _
                                           & vbTab & "WHERE " & vbTab & vbTab & "MTI_TEST.DIGS3_GRP_CD IS NOT NULL  {0}"
    ''' <summary>
    ''' Counts test rows with a TEST_DT. The date is tested for presence only and is not compared
    ''' with the stay's dates, so a date outside the stay still counts. The doubled space before {0}
    ''' has no effect on the SQL, and filter text placed there must begin with a connective such as
    ''' AND.
    ''' </summary>
    Public   Const sqlSel_MTI_TEST_CHK5 As String = sqlSel_MTI_TEST _
                                           & vbTab & "WHERE " & vbTab & vbTab & "MTI_TEST.TEST_DT IS NOT NULL  {0}"

    ''' <summary>
    ''' Only test rows whose ASST_DIV exists in MTM_TEST_ASST_DIV are counted. The IS NOT NULL on
    ''' the joined key removes the unmatched rows the LEFT JOIN would keep.
    ''' </summary>
    Public   Const sqlSel_MTI_TEST_CHK6 As String = sqlSel_MTI_TEST _
                                           & vbTab & vbTab & vbTab & "LEFT JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_TEST_ASST_DIV " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_TEST.ASST_DIV = MTM_TEST_ASST_DIV.TEST_ASST_DIV_CD " _
                                           & vbTab & "WHERE " _
                                           & vbTab & vbTab & "MTM_TEST_ASST_DIV.TEST_ASST_DIV_CD IS NOT NULL  {0}"

    ''' <summary>
    ''' Only test rows whose TEST_DIV exists in MTM_TEST_DIV are counted.
    ''' </summary>
    Public   Const sqlSel_MTI_TEST_CHK7 As String = sqlSel_MTI_TEST _
                                           & vbTab & vbTab & vbTab & "LEFT JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_TEST_DIV " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_TEST.TEST_DIV = MTM_TEST_DIV.TEST_DIV_CD " _
                                           & vbTab & "WHERE " _
                                           & vbTab & vbTab & "MTM_TEST_DIV.TEST_DIV_CD IS NOT NULL  {0}"

    '-----------------------------------------------------------------------
    ' 死亡情報
    '-----------------------------------------------------------------------
    '1. 死亡情報．死亡の患者総数 ==1
    Public   Const sqlSel_MTI_DEATH_ALL As String = " SELECT " _
                                           & vbTab & vbTab & "COUNT(MTI_CH.PATIENT_NO) AS COUNTER " _
                                           & " FROM " _
                                           & vbTab & vbTab & "MTI_CH " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_HSP " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                                           & vbTab & vbTab & vbTab & "LEFT JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " _
                                           & vbTab & "WHERE " _
                                           & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD {0}"

    '2. 死亡情報．理由．死亡報告書1の患者総数 == 2
    Public   Const sqlSel_MTI_DEATH_CHK1 As String = " SELECT " _
                                           & vbTab & vbTab & "COUNT(A.PATIENT_NO) AS COUNTER " _
                                           & " FROM " _
                                           & vbTab & vbTab & "(SELECT DISTINCT " _
                                           & vbTab & vbTab & vbTab & " MTI_CH.PATIENT_NO " _
                                           & vbTab & vbTab & " FROM " _
                                           & vbTab & vbTab & vbTab & "MTI_CH " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_HSP " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                                           & vbTab & vbTab & vbTab & "LEFT JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " _
                                           & vbTab & vbTab & " WHERE " _
                                           & vbTab & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" _
                                           & vbTab & vbTab & vbTab & "{0} ) A "
    '3. 死亡情報．死亡これに関与した傷病の傷病名候補 ==3
    Public   Const sqlSel_MTI_DEATH_CHK2 As String = " SELECT " _
                                           & vbTab & vbTab & "COUNT(MTI_CH.PATIENT_NO) AS COUNTER " _
                                           & " FROM " _
                                           & vbTab & vbTab & "MTI_CH " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_HSP " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_DISEASE " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.CH_NO = MTI_DISEASE.CH_NO " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " _
                                           & vbTab & vbTab & vbTab & "LEFT JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_DISEASE_DIV " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_DISEASE.DISEASE_DIV = MTM_DISEASE_DIV.DISEASE_DIV_CD " _
                                           & vbTab & "WHERE " _
                                           & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" _
                                           & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & "MTM_DISEASE_DIV.FIXED_CD = @FIXED_CD_EX {0}"
    '4. 死亡情報．最大の死因の直接死因の種類名候補 ==4
    Public   Const sqlSel_MTI_DEATH_CHK3 As String = " SELECT " _
                                           & vbTab & vbTab & "COUNT(MTI_DEATH.PATIENT_NO) AS COUNTER " _
                                           & " FROM " _
                                           & vbTab & vbTab & "MTI_DEATH " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_DEATH.PATIENT_NO = MTI_CH.PATIENT_NO " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_HSP " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " _
                                           & vbTab & vbTab & vbTab & "LEFT JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_DEATH_LCT " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " _
                                           & vbTab & "WHERE " _
                                           & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" _
                                           & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & "MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX {0}"
    '5. 死亡情報．死亡診断書※あり、死亡年月日の記入がある ==5
    Public   Const sqlSel_MTI_DEATH_CHK4 As String = " SELECT " _
                                           & vbTab & vbTab & "COUNT(A.PATIENT_NO) AS COUNTER " _
                                           & " FROM " _
                                           & vbTab & vbTab & "(SELECT DISTINCT " _
                                           & vbTab & vbTab & vbTab & " MTI_DEATH.PATIENT_NO " _
                                           & vbTab & vbTab & " FROM " _
                                           & vbTab & vbTab & vbTab & "MTI_DEATH " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_DEATH.PATIENT_NO = MTI_CH.PATIENT_NO " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_HSP " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " _
                                           & vbTab & vbTab & vbTab & "LEFT JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_DEATH_LCT " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " _
                                           & vbTab & vbTab & vbTab & "WHERE " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX" _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_DEATH.DEATH_DT IS NOT NULL " _
                                           & vbTab & vbTab & vbTab & vbTab & "{0} ) A "
    '6. 死亡情報．死亡診断書※あり、死亡時刻の記入がある ==6
    Public   Const sqlSel_MTI_DEATH_CHK5 As String = " SELECT " _
                                           & vbTab & vbTab & "COUNT(A.PATIENT_NO) AS COUNTER " _
                                           & " FROM " _
                                           & vbTab & vbTab & "(SELECT DISTINCT " _
                                           & vbTab & vbTab & vbTab & " MTI_DEATH.PATIENT_NO " _
                                           & vbTab & vbTab & " FROM " _
                                           & vbTab & vbTab & vbTab & "MTI_DEATH " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_DEATH.PATIENT_NO = MTI_CH.PATIENT_NO " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_HSP " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " _
                                           & vbTab & vbTab & vbTab & "LEFT JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_DEATH_LCT " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " _
                                           & vbTab & vbTab & vbTab & "WHERE " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX" _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_DEATH.DEATH_TIME IS NOT NULL " _
                                           & vbTab & vbTab & vbTab & vbTab & "{0} ) A "
    '7. 死亡情報．死亡診断書※あり、死亡の種類の記入がある ==7
    Public   Const sqlSel_MTI_DEATH_CHK6 As String = " SELECT " _
                                           & vbTab & vbTab & "COUNT(A.PATIENT_NO) AS COUNTER " _
                                           & " FROM " _
                                           & vbTab & vbTab & "(SELECT DISTINCT " _
                                           & vbTab & vbTab & vbTab & " MTI_DEATH.PATIENT_NO " _
                                           & vbTab & vbTab & " FROM " _
                                           & vbTab & vbTab & vbTab & "MTI_DEATH " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_DEATH.PATIENT_NO = MTI_CH.PATIENT_NO " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_HSP " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_DEATH_DIV " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_DEATH.DEATH_DIV = MTM_DEATH_DIV.DEATH_DIV_CD " _
                                           & vbTab & vbTab & vbTab & "LEFT JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_DEATH_LCT " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " _
                                           & vbTab & vbTab & vbTab & "WHERE " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX" _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_DEATH_DIV.DEATH_DIV_CD IS NOT NULL " _
                                           & vbTab & vbTab & vbTab & vbTab & "{0} ) A "
    '8. 死亡情報．死亡診断書※あり、解剖の要無の記入がある ==8
    Public   Const sqlSel_MTI_DEATH_CHK7 As String = " SELECT " _
                                           & vbTab & vbTab & "COUNT(A.PATIENT_NO) AS COUNTER " _
                                           & " FROM " _
                                           & vbTab & vbTab & "(SELECT DISTINCT " _
                                           & vbTab & vbTab & vbTab & " MTI_DEATH.PATIENT_NO " _
                                           & vbTab & vbTab & " FROM " _
                                           & vbTab & vbTab & vbTab & "MTI_DEATH " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_DEATH.PATIENT_NO = MTI_CH.PATIENT_NO " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_HSP " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " _
                                           & vbTab & vbTab & vbTab & "LEFT JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_DEATH_LCT " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " _
                                           & vbTab & vbTab & vbTab & "WHERE " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX" _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_DEATH.AUTOPSY_CHK IS NOT NULL " _
                                           & vbTab & vbTab & vbTab & vbTab & "{0} ) A "
    '9. 死亡情報．死亡これに関与した傷病に死亡に関連した傷病の名称候補がある ==9
    Public   Const sqlSel_MTI_DEATH_CHK8 As String = " SELECT " _
                                           & vbTab & vbTab & "COUNT(MTI_CH.PATIENT_NO) AS COUNTER " _
                                           & " FROM " _
                                           & vbTab & vbTab & "MTI_CH " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_HSP " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_DISEASE " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.CH_NO = MTI_DISEASE.CH_NO " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " _
                                           & vbTab & "WHERE " _
                                           & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" _
                                           & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & "(MTI_DISEASE.DEATH_DISEASE_FLG = @DEATH_DISEASE_FLG" _
                                           & vbTab & vbTab & "OR " _
                                           & vbTab & vbTab & "MTI_DISEASE.DEATH_CAUSE_FLG = @DEATH_CAUSE_FLG) " _
                                           & " {0}"
    '10. 死亡情報．死亡に関与した傷病の中に、死亡に最も影響した傷病の名称候補がある ==10
    Public   Const sqlSel_MTI_DEATH_CHK9 As String = " SELECT " _
                                           & vbTab & vbTab & "COUNT(MTI_CH.PATIENT_NO) AS COUNTER " _
                                           & " FROM " _
                                           & vbTab & vbTab & "MTI_CH " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_HSP " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_DISEASE " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.CH_NO = MTI_DISEASE.CH_NO " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " _
                                           & vbTab & "WHERE " _
                                           & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" _
                                           & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & "MTI_DISEASE.DEATH_DISEASE_FLG = @DEATH_DISEASE_FLG {0}"
    '11. 死亡情報．死亡に関連した傷病が一つ以上ある ==11
    Public   Const sqlSel_MTI_DEATH_CHK10 As String = " SELECT " _
                                           & vbTab & vbTab & "COUNT(MTI_CH.PATIENT_NO) AS COUNTER " _
                                           & " FROM " _
                                           & vbTab & vbTab & "MTI_CH " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_HSP " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_DISEASE " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO = MTI_DISEASE.PATIENT_NO " _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO = MTI_DISEASE.HSP_HISTORY_NO " _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.CH_NO = MTI_DISEASE.CH_NO " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " _
                                           & vbTab & "WHERE " _
                                           & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" _
                                           & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & "MTI_DISEASE.DEATH_CAUSE_FLG = @DEATH_CAUSE_FLG {0}"
    '12. 死亡情報．この診療期間の入院死亡の患者総数 == 13
    Public   Const sqlSel_MTI_DEATH_CHK11 As String = " SELECT " _
                                           & vbTab & vbTab & "COUNT(A.PATIENT_NO) AS COUNTER " _
                                           & " FROM " _
                                           & vbTab & vbTab & "(SELECT DISTINCT " _
                                           & vbTab & vbTab & vbTab & " MTI_DEATH.PATIENT_NO " _
                                           & vbTab & vbTab & " FROM " _
                                           & vbTab & vbTab & vbTab & "MTI_DEATH " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_DEATH.PATIENT_NO = MTI_CH.PATIENT_NO " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_HSP " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " _
                                           & vbTab & vbTab & vbTab & "LEFT JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_DEATH_LCT " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " _
                                           & vbTab & vbTab & vbTab & "WHERE " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX" _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_DEATH.AUTOPSY_CHK = @AUTOPSY_CHK" _
                                           & vbTab & vbTab & vbTab & vbTab & "{0} ) A "
    '13. 死亡情報．剖検があった患者総数 == 9999
    Public   Const sqlSel_MTI_DEATH_CHK12 As String = " SELECT " _
                                           & vbTab & vbTab & "COUNT(A.PATIENT_NO) AS COUNTER " _
                                           & " FROM " _
                                           & vbTab & vbTab & "(SELECT DISTINCT " _
                                           & vbTab & vbTab & vbTab & " MTI_DEATH.PATIENT_NO " _
                                           & vbTab & vbTab & " FROM " _
                                           & vbTab & vbTab & vbTab & "MTI_DEATH " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_DEATH.PATIENT_NO = MTI_CH.PATIENT_NO " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_HSP " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO = MTI_HSP.PATIENT_NO " _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " _
                                           & vbTab & vbTab & vbTab & "INNER JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_CH.END_OUTCOME_CD = MTM_OUT_HSP_OUTCOME.OUT_HSP_OUTCOME_CD " _
                                           & vbTab & vbTab & vbTab & "LEFT JOIN " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_DEATH_LCT " _
                                           & vbTab & vbTab & vbTab & "ON " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_DEATH.DEATH_LCT_CD = MTM_DEATH_LCT.DEATH_LCT_CD " _
                                           & vbTab & vbTab & vbTab & "WHERE " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_OUT_HSP_OUTCOME.FIXED_CD = @FIXED_CD" _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTM_DEATH_LCT.FIXED_CD = @FIXED_CD_EX" _
                                           & vbTab & vbTab & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & vbTab & vbTab & "MTI_DEATH.AUTOPSY_NO IS NOT NULL " _
                                           & vbTab & vbTab & vbTab & vbTab & "{0} ) A "

    '-----------------------------------------------------------------------
    ' 入院時状況・入退院経路（婦人）データ・入退院経路（婦人）テーブル
    '-----------------------------------------------------------------------
    Private   Const sqlSel_MTI_HSP_CNL_START As String = "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER " _
                                           & " FROM MTI_CH" _
                                           & vbTab & "INNER JOIN MTI_HSP" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= MTI_HSP.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.HSP_HISTORY_NO" & vbTab & "= MTI_HSP.HSP_HISTORY_NO" _
                                           & vbTab & "LEFT JOIN MTM_HSP_CNL" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.START_CNL_CD" & vbTab & vbTab & "= MTM_HSP_CNL.HSP_CNL_CD"
    ''' <summary>
    ''' Base for the discharge-route checks. The join is LEFT, but every query built on it filters
    ''' on MTM_OUT_HSP_CNL.FIXED_CD3. Stays whose END_CNL_CD has no row in that table, or is NULL,
    ''' are therefore never counted.
    ''' </summary>
    Private   Const sqlSel_MTI_HSP_CNL_END As String = "SELECT COUNT(MTI_CH.PATIENT_NO) AS COUNTER " _
                                           & " FROM MTI_CH" _
                                           & vbTab & "INNER JOIN MTI_HSP" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.PATIENT_NO" & vbTab & vbTab & "= MTI_HSP.PATIENT_NO" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & "AND MTI_CH.HSP_HISTORY_NO" & vbTab & "= MTI_HSP.HSP_HISTORY_NO" _
                                           & vbTab & "LEFT JOIN MTM_OUT_HSP_CNL" _
                                           & vbTab & vbTab & vbTab & vbTab & vbTab & " ON MTI_CH.END_CNL_CD" & vbTab & vbTab & "= MTM_OUT_HSP_CNL.OUT_HSP_CNL_CD"
    '1. 入院時状況・入退院経路（婦人）データ・入退院経路（婦人）．入院の患者総数 == 20
    '2. 入院時状況・入退院経路（婦人）データ・入退院経路（婦人）．入院 変更
    Public   Const sqlSel_MTI_HSP_CNL_ALL As String = sqlSel_MTI_HSP_CNL_START _
                                           & " WHERE " _
                                           & vbTab & vbTab & "MTM_HSP_CNL.FIXED_CD3 = @FIXED_CD3 {0}"
    '3. 入院時状況・入退院経路（婦人）データ・入退院経路（婦人）．紹介者．（直接来院の場合は不明と表示） == 21
    Public   Const sqlSel_MTI_HSP_CNL_CHK1 As String = sqlSel_MTI_HSP_CNL_START _
                                           & " WHERE " _
                                           & vbTab & vbTab & "MTM_HSP_CNL.FIXED_CD3 = @FIXED_CD3" _
                                           & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & "MTI_CH.INTRODUCED_CD IS NOT NULL  {0}"
    '4. 入院時状況・入退院経路（婦人）データ・入退院経路（婦人）．紹介者．氏名（直接来院の場合は不明と表示） == 22
    Public   Const sqlSel_MTI_HSP_CNL_CHK2 As String = sqlSel_MTI_HSP_CNL_START _
                                           & " WHERE " _
                                           & vbTab & vbTab & "MTM_HSP_CNL.FIXED_CD3 = @FIXED_CD3" _
                                           & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & "MTI_CH.INTRODUCED_NM IS NOT NULL  {0}"
    '5. 入院時状況・入退院経路（婦人）データ・入退院経路（婦人）．紹介元医（所）の名前（直接来院の場合は不明と表示） == 23
    Public   Const sqlSel_MTI_HSP_CNL_CHK3 As String = sqlSel_MTI_HSP_CNL_START _
                                           & " WHERE " _
                                           & vbTab & vbTab & "MTM_HSP_CNL.FIXED_CD3 = @FIXED_CD3" _
                                           & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & "MTI_CH.INTRODUCED_DOCTOR_NM IS NOT NULL  {0}"
    '6. 入院時状況・入退院経路（婦人）データ・入退院経路（婦人）．退院時方向．方向１（同一病院）が選択されている患者総数 == 24
    Public   Const sqlSel_MTI_HSP_CNL_CHK4 As String = sqlSel_MTI_HSP_CNL_END _
                                           & " WHERE " _
                                           & vbTab & vbTab & "MTM_OUT_HSP_CNL.FIXED_CD3 = @FIXED_CD3 {0}"
    '7. 入院時状況・入退院経路（婦人）データ・入退院経路（婦人）．退院時方向．紹介先医（所）の名前．の入力がある == 25
    Public   Const sqlSel_MTI_HSP_CNL_CHK5 As String = sqlSel_MTI_HSP_CNL_END _
                                           & " WHERE " _
                                           & vbTab & vbTab & "MTM_OUT_HSP_CNL.FIXED_CD3 = @FIXED_CD3" _
                                           & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & "MTI_CH.REFERENCE_CD IS NOT NULL  {0}"
    '8. 入院時状況・入退院経路（婦人）データ・入退院経路（婦人）．退院時方向．紹介先医（所）の住所．の入力がある == 26
    Public   Const sqlSel_MTI_HSP_CNL_CHK6 As String = sqlSel_MTI_HSP_CNL_END _
                                           & " WHERE " _
                                           & vbTab & vbTab & "MTM_OUT_HSP_CNL.FIXED_CD3 = @FIXED_CD3" _
                                           & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & "MTI_CH.REFERENCE_NM IS NOT NULL  {0}"
    '9. 入院時状況・入退院経路（婦人）データ・入退院経路（婦人）．退院時方向．紹介先医（所）の名前．の入力がある == 27
    Public   Const sqlSel_MTI_HSP_CNL_CHK7 As String = sqlSel_MTI_HSP_CNL_END _
                                           & " WHERE " _
                                           & vbTab & vbTab & "MTM_OUT_HSP_CNL.FIXED_CD3 = @FIXED_CD3" _
                                           & vbTab & vbTab & "AND " _
                                           & vbTab & vbTab & "MTI_CH.REFERENCE_DOCTOR_NM IS NOT NULL  {0}"

#End Region

#Region "【DB】XCMにて定義済み"

#End Region

#Region "【帳票】XSPにて定義済み"

#End Region

#Region "【DB(SQL文)】XSPにて定義済み"

#End Region

#Region "【DB(SQL文)】ローカルで新規定義"

    '-----------------------------------------------------------------------
    ' エラー確認用のオブジェクトデータ・エラー確認用のオブジェクトテーブル
    '-----------------------------------------------------------------------
    Public   Const sqlDel_MTW_CHK_HSP_OBJECT As String = " DELETE " _
                                           & vbTab & "FROM " _
                                           & vbTab & vbTab & "MTW_CHK_HSP_OBJECT " _
                                           & " WHERE " _
                                           & vbTab & vbTab & "HOST_NM = @HOST_NM"
    ''' <summary>
    ''' Uses the same HOST_NM filter as the delete above, so it counts only this workstation's rows.
    ''' Right after that delete it returns 0 unless rows have been added since.
    ''' </summary>
    Public   Const sqlSel_MTW_CHK_HSP_OBJECT As String = " SELECT " _
                                           & vbTab & vbTab & "COUNT(*) AS COUNTER " _
                                           & vbTab & "FROM " _
                                           & vbTab & vbTab & "MTW_CHK_HSP_OBJECT " _
                                           & " WHERE " _
                                           & vbTab & vbTab & "HOST_NM = @HOST_NM"

    '-----------------------------------------------------------------------
    ' エラー確認用のオブジェクトデータ・エラー確認用のオブジェクト（退院科履歴データ・退院科履歴テーブル用）
    '-----------------------------------------------------------------------
    Public   Const sqlDel_MTW_CHK_CH_OBJECT As String = " DELETE " _
                                           & vbTab & "FROM " _
                                           & vbTab & vbTab & "MTW_CHK_OBJECT " _
                                           & " WHERE " _
                                           & vbTab & vbTab & "HOST_NM = @HOST_NM"
    ''' <summary>
    ''' The department-stay work rows live in MTW_CHK_OBJECT, and the delete and count above both
    ''' act only on the rows of the bound HOST_NM.
    ''' </summary>
    Public   Const sqlSel_MTW_CHK_CH_OBJECT As String = " SELECT " _
                                           & vbTab & vbTab & "COUNT(*) AS COUNTER " _
                                           & vbTab & "FROM " _
                                           & vbTab & vbTab & "MTW_CHK_OBJECT " _
                                           & " WHERE " _
                                           & vbTab & vbTab & "HOST_NM = @HOST_NM"

    '-----------------------------------------------------------------------
    ' エラー確認用のオブジェクト（死亡情報用）
    '-----------------------------------------------------------------------
    Public   Const sqlDel_MTW_CHK_DEATH_OBJECT As String = " DELETE " _
                                           & vbTab & "FROM " _
                                           & vbTab & vbTab & "MTW_CHK_DEATH_OBJECT " _
                                           & " WHERE " _
                                           & vbTab & vbTab & "HOST_NM = @HOST_NM"
    ''' <summary>
    ''' Counts only the death work rows of the bound HOST_NM, matching the delete above.
    ''' </summary>
    Public   Const sqlSel_MTW_CHK_DEATH_OBJECT As String = " SELECT " _
                                           & vbTab & vbTab & "COUNT(*) AS COUNTER " _
                                           & vbTab & "FROM " _
                                           & vbTab & vbTab & "MTW_CHK_DEATH_OBJECT " _
                                           & " WHERE " _
                                           & vbTab & vbTab & "HOST_NM = @HOST_NM"

#End Region

End Class

Option Strict On
Option Explicit On



''' <summary>
''' Holds SQL constants that count, list or delete rows left without a parent row, one trio per
''' table. Each test left-joins a table to its parent on shared keys and keeps rows whose parent
''' side is NULL; each DELETE joins the target back to a derived table of those keys. MTI_HSP rows
''' qualify when their patient is missing or they have no chapter rows; other tables hang off
''' MTI_HSP, MTI_CH, XTI_BASICINFO, MTI_OPE, MTI_CB or MTI_CB_CHILD. A delete sees only rows
''' orphaned when it runs, so clear parents before children to empty a chain in one pass.
''' </summary>
Friend NotInheritable Class sqlMAX050F010

#Region " Member Variable "

    ''' <summary>
    ''' Counts rows of the outer query in sqlSel_MTI_HSP_DATA_CNT, and those rows are distinct
    ''' (PATIENT_NO, HSP_HISTORY_NO) pairs, not MTI_HSP rows. Two MTI_HSP rows sharing one key pair
    ''' count as 1 here, while the list statement returns both if they differ in any listed column.
    ''' The count can therefore be lower than the number of rows the list or the delete touches.
    ''' This is the only count that uses COUNT(*); the others count a PATIENT_NO column.
    ''' </summary>
    Private Const sqlSel_MTI_HSP_DATA_CNT_PART1 As String = _
                " COUNT(*) AS DATACOUNT "

    ''' <summary>
    ''' The key pair taken with DISTINCT from the UNION ALL of two tests: no XTI_BASICINFO row for
    ''' the patient, or no MTI_CH row for the patient and admission. UNION ALL keeps a key found by
    ''' both halves twice, and this DISTINCT is what folds it back to one. Example: admission (P1,
    ''' 2) has neither a basic-info row nor any chapter. The union yields 2 rows, DISTINCT leaves 1,
    ''' and the count is 1; without DISTINCT it would be 2. An admission whose patient exists but
    ''' which has no chapter at all, such as (P1, 3), still qualifies through the second half and is
    ''' listed and deleted. In the count statement the union is aliased MTI_HSP, so
    ''' MTI_HSP.PATIENT_NO in this list refers to that derived table, not the base table, and
    ''' renaming the alias means renaming these references too.
    ''' </summary>
    Private Const sqlSel_MTI_HSP_DATA_CNT_PART2 As String = _
                " MTI_HSP.PATIENT_NO, " & _
                " MTI_HSP.HSP_HISTORY_NO "

    ''' <summary>
    ''' Starts with DISTINCT, so this text must follow SELECT directly with nothing in between. In
    ''' sqlSel_MTI_HSP_DATA_ALL the base MTI_HSP table is inner joined to HSPTMP, which already
    ''' holds distinct orphan key pairs, so each base row joins at most once. This DISTINCT
    ''' additionally folds rows that agree in every listed column. The same column list is written
    ''' out again inline in sqlSel_MTI_HSP_DATA_ALL, and a column added here must be added there by
    ''' hand. The MTI_HSP DELETE joins the same union without DISTINCT; a target row whose key comes
    ''' back twice is still removed only once.
    ''' </summary>
    Private Const sqlSel_MTI_HSP_ALL_PART As String = _
                " DISTINCT " & _
                " MTI_HSP.PATIENT_NO, " & _
                " MTI_HSP.HSP_HISTORY_NO, " & _
                " MTI_HSP.BYOREKI_NO, " & _
                " MTI_HSP.DEPT_CD, " & _
                " MTI_HSP.WARD_CD, " & _
                " MTI_HSP.DOCTOR_CD, " & _
                " MTI_HSP.HSP_CNL_CD, " & _
                " MTI_HSP.READMISSION_FLG, " & _
                " MTI_HSP.HSP_AIM_CD, " & _
                " MTI_HSP.HSP_FORM_CD, " & _
                " MTI_HSP.HSP_DT, " & _
                " MTI_HSP.HSP_TIME, " & _
                " MTI_HSP.HSP_AGE, " & _
                " MTI_HSP.HSP_MONTH_AGE, " & _
                " MTI_HSP.HSP_DAY_AGE, " & _
                " MTI_HSP.OUT_HSP_DT, " & _
                " MTI_HSP.OUT_HSP_TIME, " & _
                " MTI_HSP.OUT_HSP_AGE, " & _
                " MTI_HSP.OUT_HSP_MONTH_AGE, " & _
                " MTI_HSP.OUT_HSP_DAY_AGE, " & _
                " MTI_HSP.OUT_HSP_CNL_CD, " & _
                " MTI_HSP.OUT_HSP_OUTCOME_CD, " & _
                " MTI_HSP.HSP_DAYS, " & _
                " MTI_HSP.CHANGE_DEPT_CHK, " & _
                " MTI_HSP.HOLD_DEPT_CHK, " & _
                " MTI_HSP.TAKE_AMBULANCE_CHK, " & _
                " MTI_HSP.PLAN_EMERGENCY_CD, " & _
                " MTI_HSP.CLINICAL_TRIAL_CHK, " & _
                " MTI_HSP.LAST_SELF_OTHER_HSP_DIV, " & _
                " MTI_HSP.LAST_OUT_HSP_DT, " & _
                " MTI_HSP.DPC_NO, " & _
                " MTI_HSP.TOTAL_MED_COST, " & _
                " MTI_HSP.MED_COST_COUNT, " & _
                " MTI_HSP.EXCLUDE_STATISTICS_FLG, " & _
                " MTI_HSP.SAME_DISEASE_LAST_HSP_DT, " & _
                " MTI_HSP.REMARKS, " & _
                " MTI_HSP.HSP_INFECTION_CHK, " & _
                " MTI_HSP.HSP_FREEITEM1, " & _
                " MTI_HSP.HSP_FREEITEM2, " & _
                " MTI_HSP.HSP_FREEITEM3, " & _
                " MTI_HSP.HSP_FREEITEM4, " & _
                " MTI_HSP.HSP_FREEITEM5, " & _
                " MTI_HSP.HSP_FREEITEM6, " & _
                " MTI_HSP.DISEASE_READMISSION_FLG, " & _
                " MTI_HSP.STATURE, " & _
                " MTI_HSP.WEIGHT, " & _
                " MTI_HSP.TIME_OUT_FLG, " & _
                " MTI_HSP.DATA_CAPTURE_DT, " & _
                " MTI_HSP.NEW_REG_DT, " & _
                " MTI_HSP.LASTUPDUSER_CD, " & _
                " MTI_HSP.LASTUPD_DT "

    ''' <summary>
    ''' An MTI_CH row is orphaned when no MTI_HSP row has the same PATIENT_NO and HSP_HISTORY_NO.
    ''' CH_NO plays no part in the test, so every chapter of a missing admission qualifies together.
    ''' Unlike the MTI_HSP count, this counts chapter rows, not distinct keys: admission (P1, 2)
    ''' missing with chapters 1 and 2 gives 2. A child row holding NULL in any join column never
    ''' equals a parent value, so it always finds no parent and is treated as orphaned. COUNT of a
    ''' column skips NULLs, so a row whose own PATIENT_NO is NULL appears in the list but is not
    ''' counted.
    ''' </summary>
    Private Const sqlSel_MTI_CH_DATA_CNT_PART As String = _
                "     COUNT(MTI_CH.PATIENT_NO) AS DATACOUNT "

    ''' <summary>
    ''' Written out again inline in sqlSel_MTI_CH_DATA_ALL; the two copies are kept in step only by
    ''' hand. The DELETE gathers orphan triples (PATIENT_NO, HSP_HISTORY_NO, CH_NO) into CHTMP and
    ''' joins back on all three. Orphan status depends only on the first two columns, so every row
    ''' sharing a triple shares that status and none is removed by mistake. A row whose CH_NO is
    ''' NULL is listed, but equality with NULL never holds in the join back, so the DELETE leaves it
    ''' in place.
    ''' </summary>
    Private Const sqlSel_MTI_CH_DATA_ALL_PART As String = _
                " MTI_CH.PATIENT_NO, " & _
                " MTI_CH.HSP_HISTORY_NO, " & _
                " MTI_CH.CH_NO, " & _
                " MTI_CH.BYOREKI_NO, " & _
                " MTI_CH.DEPT_CD, " & _
                " MTI_CH.WARD_CD, " & _
                " MTI_CH.DOCTOR_CD, " & _
                " MTI_CH.HSP_FLG, " & _
                " MTI_CH.OUT_HSP_FLG, " & _
                " MTI_CH.MAIN_DPM_FLG, " & _
                " MTI_CH.ZIP_CD, " & _
                " MTI_CH.AREA_CD, " & _
                " MTI_CH.ADDRESS_NM, " & _
                " MTI_CH.TELNUMBER, " & _
                " MTI_CH.READMISSION_FLG, " & _
                " MTI_CH.HSP_AIM_CD, " & _
                " MTI_CH.HSP_FORM_CD, " & _
                " MTI_CH.INTRODUCED_CD, " & _
                " MTI_CH.INTRODUCED_NM, " & _
                " MTI_CH.INTRODUCED_DOCTOR_NM, " & _
                " MTI_CH.INTRODUCED_REMARKS, " & _
                " MTI_CH.REFERENCE_CD, " & _
                " MTI_CH.REFERENCE_NM, " & _
                " MTI_CH.REFERENCE_DOCTOR_NM, " & _
                " MTI_CH.REFERENCE_REMARKS, " & _
                " MTI_CH.START_CNL_CD, " & _
                " MTI_CH.START_DT, " & _
                " MTI_CH.START_TIME, " & _
                " MTI_CH.START_AGE, " & _
                " MTI_CH.START_MONTH_AGE, " & _
                " MTI_CH.START_DAY_AGE, " & _
                " MTI_CH.END_DT, " & _
                " MTI_CH.END_TIME, " & _
                " MTI_CH.END_AGE, " & _
                " MTI_CH.END_MONTH_AGE, " & _
                " MTI_CH.END_DAY_AGE, " & _
                " MTI_CH.HSP_DAYS, " & _
                " MTI_CH.END_CNL_CD, " & _
                " MTI_CH.END_OUTCOME_CD, " & _
                " MTI_CH.STATURE, " & _
                " MTI_CH.WEIGHT, " & _
                " MTI_CH.INSURANCE_CD1, " & _
                " MTI_CH.INSURANCE_CD2, " & _
                " MTI_CH.INSURANCE_CD3, " & _
                " MTI_CH.CURRENT_JOB_CD, " & _
                " MTI_CH.FIRST_DIAGNOSIS_DT, " & _
                " MTI_CH.OTHER_DEPT_CHK, " & _
                " MTI_CH.BLOOD_TRAN_CHK, " & _
                " MTI_CH.OPE_CHK, " & _
                " MTI_CH.DPC_CD, " & _
                " MTI_CH.TOTAL_MED_COST, " & _
                " MTI_CH.INFECTION1, " & _
                " MTI_CH.INFECTION2, " & _
                " MTI_CH.INFECTION3, " & _
                " MTI_CH.INFECTION4, " & _
                " MTI_CH.INFECTION5, " & _
                " MTI_CH.INFECTION6, " & _
                " MTI_CH.OTHER_INFECTION, " & _
                " MTI_CH.ALLERGY1, " & _
                " MTI_CH.ALLERGY2, " & _
                " MTI_CH.ALLERGY3, " & _
                " MTI_CH.ALLERGY4, " & _
                " MTI_CH.ALLERGY5, " & _
                " MTI_CH.ALLERGY6, " & _
                " MTI_CH.OTHER_ALLERGY, " & _
                " MTI_CH.LAST_OUT_HSP_DT, " & _
                " MTI_CH.LAST_SELF_OTHER_HSP_DIV, " & _
                " MTI_CH.COMMENT, " & _
                " MTI_CH.EXCLUDE_STATISTICS_FLG, " & _
                " MTI_CH.REG_STATUS_CD, " & _
                " MTI_CH.REG_FINISHED_DT, " & _
                " MTI_CH.REG_PERSON_CD, " & _
                " MTI_CH.DISEASE_COUNT, " & _
                " MTI_CH.OPE_COUNT, " & _
                " MTI_CH.CARE_COUNT, " & _
                " MTI_CH.TEST_COUNT, " & _
                " MTI_CH.ASST_ITM1_COUNT, " & _
                " MTI_CH.ASST_ITM2_COUNT, " & _
                " MTI_CH.CB_COUNT, " & _
                " MTI_CH.EMERGENCY_COUNT, " & _
                " MTI_CH.OTHER_DEPT_COUNT, " & _
                " MTI_CH.MED_COST_COUNT, " & _
                " MTI_CH.HOUSEHOLDER_NM, " & _
                " MTI_CH.RELATION_CD, " & _
                " MTI_CH.TAKE_AMBULANCE_CHK, " & _
                " MTI_CH.PLAN_EMERGENCY_CD, " & _
                " MTI_CH.CLINICAL_TRIAL_CHK, " & _
                " MTI_CH.CNR_REG_COUNT, " & _
                " MTI_CH.CNR_REG_EXPECTED_COUNT, " & _
                " MTI_CH.SAME_DISEASE_LAST_HSP_DT, " & _
                " MTI_CH.REMARKS, " & _
                " MTI_CH.HSP_INFECTION_CHK, " & _
                " MTI_CH.DISEASE_READMISSION_FLG, " & _
                " MTI_CH.PATH_COUNT, " & _
                " MTI_CH.PAST_JOB_CD, " & _
                " MTI_CH.LIVE_TOGETHER_STATE_CD, " & _
                " MTI_CH.INTRODUCTION_CHK, " & _
                " MTI_CH.TIME_OUT_FLG, " & _
                " MTI_CH.DATA_CAPTURE_DT, " & _
                " MTI_CH.NEW_REG_DT, " & _
                " MTI_CH.LASTUPDUSER_CD, " & _
                " MTI_CH.LASTUPD_DT "

    ''' <summary>
    ''' An MTI_WARD row is orphaned when no MTI_CH row matches its PATIENT_NO, HSP_HISTORY_NO and
    ''' CH_NO. When the LEFT JOIN finds no match, all parent columns are NULL at once, and when it
    ''' matches, the key columns hold the child's values. Testing any one of them therefore selects
    ''' the same rows, which is why the WARD delete, testing two, agrees with this count, which
    ''' tests three. Each fragment begins with a space or tab so that adjacent pieces never run
    ''' together; the tabs only lay out the text.
    ''' </summary>
    Private Const sqlSel_MTI_WARD_DATA_CNT_PART As String = _
                vbTab & vbTab & "COUNT(MTI_WARD.PATIENT_NO) AS DATACOUNT "

    ''' <summary>
    ''' Ward rows carry WARD_SERIAL_NO below the chapter key, but the DELETE joins back on the
    ''' chapter triple only. As a result, every ward row under an orphaned chapter goes. Example:
    ''' chapter (P1, 2, 1) is missing and ward serials 1 and 2 exist under it. WARDTMP returns the
    ''' triple twice, and each ward row is still removed once. Written out again inline in
    ''' sqlSel_MTI_WARD_DATA_ALL.
    ''' </summary>
    Private Const sqlSel_MTI_WARD_DATA_ALL_PART As String = _
                " MTI_WARD.PATIENT_NO, " & _
                " MTI_WARD.HSP_HISTORY_NO, " & _
                " MTI_WARD.CH_NO, " & _
                " MTI_WARD.WARD_SERIAL_NO, " & _
                " MTI_WARD.MAIN_WARD_FLG, " & _
                " MTI_WARD.WARD_CD, " & _
                " MTI_WARD.WARD_START_DT, " & _
                " MTI_WARD.WARD_END_DT, " & _
                " MTI_WARD.WARD_DAYS, " & _
                " MTI_WARD.LASTUPDUSER_CD, " & _
                " MTI_WARD.LASTUPD_DT "

    ''' <summary>
    ''' Same chapter test as MTI_WARD: the row is orphaned when no MTI_CH row matches all three of
    ''' PATIENT_NO, HSP_HISTORY_NO and CH_NO. A doctor row under a chapter that still exists is
    ''' never touched, even when its admission row is gone; it qualifies only after that chapter row
    ''' has been deleted.
    ''' </summary>
    Private Const sqlSel_MTI_DOCTOR_DATA_CNT_PART As String = _
                vbTab & vbTab & "COUNT(MTI_DOCTOR.PATIENT_NO) AS DATACOUNT "

    ''' <summary>
    ''' The DELETE joins back on the chapter triple, so every DOCTOR_SERIAL_NO under an orphaned
    ''' chapter is removed together, main doctor flag or not. Written out again inline in
    ''' sqlSel_MTI_DOCTOR_DATA_ALL.
    ''' </summary>
    Private Const sqlSel_MTI_DOCTOR_DATA_ALL_PART As String = _
                " MTI_DOCTOR.PATIENT_NO, " & _
                " MTI_DOCTOR.HSP_HISTORY_NO, " & _
                " MTI_DOCTOR.CH_NO, " & _
                " MTI_DOCTOR.DOCTOR_SERIAL_NO, " & _
                " MTI_DOCTOR.MAIN_DOCTOR_FLG, " & _
                " MTI_DOCTOR.DOCTOR_DIV, " & _
                " MTI_DOCTOR.DOCTOR_CD, " & _
                " MTI_DOCTOR.ATTEND_START_DT, " & _
                " MTI_DOCTOR.ATTEND_END_DT, " & _
                " MTI_DOCTOR.LASTUPDUSER_CD, " & _
                " MTI_DOCTOR.LASTUPD_DT "

    ''' <summary>
    ''' The parent here is MTI_HSP, matched on PATIENT_NO and HSP_HISTORY_NO, not MTI_CH, even
    ''' though the row carries CH_NO. A cost row therefore survives the loss of its chapter as long
    ''' as the admission remains. Example: admission (P1, 2) exists and chapter (P1, 2, 3) is gone,
    ''' so cost row (P1, 2, 3) is kept. Once admission (P1, 2) itself is gone, all its cost rows
    ''' qualify, whatever their CH_NO.
    ''' </summary>
    Private Const sqlSel_MTI_MED_COST_DATA_CNT_PART As String = _
                vbTab & vbTab & "COUNT(MTI_MED_COST.PATIENT_NO) AS DATACOUNT "

    ''' <summary>
    ''' 52 columns: 3 key columns, MED_COST01 to MED_COST45, then DATA_CAPTURE_DT, NEW_REG_DT,
    ''' LASTUPDUSER_CD and LASTUPD_DT. The DELETE joins back on PATIENT_NO and HSP_HISTORY_NO only.
    ''' That is exact because orphan status depends on nothing else, so all chapters' cost rows
    ''' under a missing admission go together. Written out again inline in
    ''' sqlSel_MTI_MED_COST_DATA_ALL.
    ''' </summary>
    Private Const sqlSel_MTI_MED_COST_DATA_ALL_PART As String = _
                " MTI_MED_COST.PATIENT_NO, " & _
                " MTI_MED_COST.HSP_HISTORY_NO, " & _
                " MTI_MED_COST.CH_NO, " & _
                " MTI_MED_COST.MED_COST01, " & _
                " MTI_MED_COST.MED_COST02, " & _
                " MTI_MED_COST.MED_COST03, " & _
                " MTI_MED_COST.MED_COST04, " & _
                " MTI_MED_COST.MED_COST05, " & _
                " MTI_MED_COST.MED_COST06, " & _
                " MTI_MED_COST.MED_COST07, " & _
                " MTI_MED_COST.MED_COST08, " & _
                " MTI_MED_COST.MED_COST09, " & _
                " MTI_MED_COST.MED_COST10, " & _
                " MTI_MED_COST.MED_COST11, " & _
                " MTI_MED_COST.MED_COST12, " & _
                " MTI_MED_COST.MED_COST13, " & _
                " MTI_MED_COST.MED_COST14, " & _
                " MTI_MED_COST.MED_COST15, " & _
                " MTI_MED_COST.MED_COST16, " & _
                " MTI_MED_COST.MED_COST17, " & _
                " MTI_MED_COST.MED_COST18, " & _
                " MTI_MED_COST.MED_COST19, " & _
                " MTI_MED_COST.MED_COST20, " & _
                " MTI_MED_COST.MED_COST21, " & _
                " MTI_MED_COST.MED_COST22, " & _
                " MTI_MED_COST.MED_COST23, " & _
                " MTI_MED_COST.MED_COST24, " & _
                " MTI_MED_COST.MED_COST25, " & _
                " MTI_MED_COST.MED_COST26, " & _
                " MTI_MED_COST.MED_COST27, " & _
                " MTI_MED_COST.MED_COST28, " & _
                " MTI_MED_COST.MED_COST29, " & _
                " MTI_MED_COST.MED_COST30, " & _
                " MTI_MED_COST.MED_COST31, " & _
                " MTI_MED_COST.MED_COST32, " & _
                " MTI_MED_COST.MED_COST33, " & _
                " MTI_MED_COST.MED_COST34, " & _
                " MTI_MED_COST.MED_COST35, " & _
                " MTI_MED_COST.MED_COST36, " & _
                " MTI_MED_COST.MED_COST37, " & _
                " MTI_MED_COST.MED_COST38, " & _
                " MTI_MED_COST.MED_COST39, " & _
                " MTI_MED_COST.MED_COST40, " & _
                " MTI_MED_COST.MED_COST41, " & _
                " MTI_MED_COST.MED_COST42, " & _
                " MTI_MED_COST.MED_COST43, " & _
                " MTI_MED_COST.MED_COST44, " & _
                " MTI_MED_COST.MED_COST45, " & _
                " MTI_MED_COST.DATA_CAPTURE_DT, " & _
                " MTI_MED_COST.NEW_REG_DT, " & _
                " MTI_MED_COST.LASTUPDUSER_CD, " & _
                " MTI_MED_COST.LASTUPD_DT "

    ''' <summary>
    ''' Chapter test on all three key columns, the same as MTI_WARD. Rows stay while their chapter
    ''' row exists, regardless of the admission or patient above it.
    ''' </summary>
    Private Const sqlSel_MTI_OTHER_DEPT_DATA_CNT_PART As String = _
                vbTab & vbTab & "COUNT(MTI_OTHER_DEPT.PATIENT_NO) AS DATACOUNT "

    ''' <summary>
    ''' 57 columns: 3 key columns, OTHER_DEPT01 to OTHER_DEPT52, then the two last-update columns.
    ''' Positions are fixed by this order, with OTHER_DEPTnn at ordinal nn + 3 counting from 1. The
    ''' DELETE joins back on the chapter triple. Written out again inline in
    ''' sqlSel_MTI_OTHER_DEPT_DATA_ALL.
    ''' </summary>
    Private Const sqlSel_MTI_OTHER_DEPT_DATA_ALL_PART As String = _
                " MTI_OTHER_DEPT.PATIENT_NO, " & _
                " MTI_OTHER_DEPT.HSP_HISTORY_NO, " & _
                " MTI_OTHER_DEPT.CH_NO, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT01, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT02, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT03, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT04, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT05, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT06, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT07, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT08, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT09, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT10, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT11, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT12, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT13, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT14, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT15, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT16, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT17, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT18, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT19, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT20, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT21, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT22, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT23, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT24, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT25, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT26, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT27, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT28, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT29, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT30, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT31, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT32, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT33, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT34, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT35, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT36, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT37, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT38, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT39, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT40, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT41, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT42, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT43, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT44, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT45, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT46, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT47, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT48, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT49, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT50, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT51, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT52, " & _
                " MTI_OTHER_DEPT.LASTUPDUSER_CD, " & _
                " MTI_OTHER_DEPT.LASTUPD_DT "

    ''' <summary>
    ''' MTI_DEATH has only PATIENT_NO as a link, and its parent is XTI_BASICINFO, not an admission
    ''' or chapter. A death row is kept as long as the patient row exists, even when every admission
    ''' for that patient has been deleted.
    ''' </summary>
    Private Const sqlSel_MTI_DEATH_DATA_CNT_PART As String = _
                vbTab & vbTab & "COUNT(MTI_DEATH.PATIENT_NO) AS DATACOUNT "

    ''' <summary>
    ''' The DELETE gathers orphan PATIENT_NO values into DEATHTMP and joins back on that one column,
    ''' so all death rows of a missing patient go together. Written out again inline in
    ''' sqlSel_MTI_DEATH_DATA_ALL.
    ''' </summary>
    Private Const sqlSel_MTI_DEATH_DATA_ALL_PART As String = _
                " MTI_DEATH.PATIENT_NO, " & _
                " MTI_DEATH.DEATH_DT, " & _
                " MTI_DEATH.DEATH_TIME, " & _
                " MTI_DEATH.DEATH_AGE, " & _
                " MTI_DEATH.DEATH_MONTH_AGE, " & _
                " MTI_DEATH.DEATH_DAY_AGE, " & _
                " MTI_DEATH.AUTOPSY_CHK, " & _
                " MTI_DEATH.AUTOPSY_NO, " & _
                " MTI_DEATH.DEATH_DIV, " & _
                " MTI_DEATH.AFTER_OPE_DEATH_DIV, " & _
                " MTI_DEATH.DEATH_LCT_CD, " & _
                " MTI_DEATH.DEATH_LCT, " & _
                " MTI_DEATH.DEATH_DISEASE1_CD, " & _
                " MTI_DEATH.DEATH_DISEASE1, " & _
                " MTI_DEATH.DEATH_DISEASE2_CD, " & _
                " MTI_DEATH.DEATH_DISEASE2, " & _
                " MTI_DEATH.DEATH_REMARKS, " & _
                " MTI_DEATH.LASTUPDUSER_CD, " & _
                " MTI_DEATH.LASTUPD_DT "

    ''' <summary>
    ''' Chapter test on all three key columns. The delete comment calls this statement データ取得用, but
    ''' it removes rows: every disease row under a chapter with no MTI_CH match.
    ''' </summary>
    Private Const sqlSel_MTI_DISEASE_DATA_CNT_PART As String = _
                vbTab & vbTab & "COUNT(MTI_DISEASE.PATIENT_NO) AS DATACOUNT "

    ''' <summary>
    ''' Disease rows carry DISEASE_SERIAL_NO below the chapter key. The DELETE joins back on the
    ''' triple only, so every disease of an orphaned chapter goes together. Written out again inline
    ''' in sqlSel_MTI_DISEASE_DATA_ALL.
    ''' </summary>
    Private Const sqlSel_MTI_DISEASE_DATA_ALL_PART As String = _
                " MTI_DISEASE.PATIENT_NO, " & _
                " MTI_DISEASE.HSP_HISTORY_NO, " & _
                " MTI_DISEASE.CH_NO, " & _
                " MTI_DISEASE.DISEASE_SERIAL_NO, " & _
                " MTI_DISEASE.HSP_CHANCE_DISEASE_FLG, " & _
                " MTI_DISEASE.DISEASE_MED_RES_FLG1, " & _
                " MTI_DISEASE.DISEASE_MED_RES_FLG2, " & _
                " MTI_DISEASE.DEATH_DISEASE_FLG, " & _
                " MTI_DISEASE.DISEASE_DIV, " & _
                " MTI_DISEASE.DISEASE, " & _
                " MTI_DISEASE.DIAGNOSIS_DT, " & _
                " MTI_DISEASE.ONSET_DT, " & _
                " MTI_DISEASE.END_DT, " & _
                " MTI_DISEASE.ICD10_CD, " & _
                " MTI_DISEASE.DISEASE_OUTCOME_CD, " & _
                " MTI_DISEASE.PLURAL_GRP_CD, " & _
                " MTI_DISEASE.REMARKS1, " & _
                " MTI_DISEASE.REMARKS2, " & _
                " MTI_DISEASE.HSP_DISEASE_CD, " & _
                " MTI_DISEASE.ICD9_CD, " & _
                " MTI_DISEASE.CAUSE_GRP_CD, " & _
                " MTI_DISEASE.DEATH_CAUSE_FLG, " & _
                " MTI_DISEASE.SPECIMEN_NO, " & _
                " MTI_DISEASE.ICDO_FORM_CD, " & _
                " MTI_DISEASE.ICDO_FORM_6DIGS_CD, " & _
                " MTI_DISEASE.L_GRP_CD, " & _
                " MTI_DISEASE.M_GRP_CD, " & _
                " MTI_DISEASE.S_GRP_CD, " & _
                " MTI_DISEASE.GRP300_CD, " & _
                " MTI_DISEASE.A_GRP_CD, " & _
                " MTI_DISEASE.B_GRP_CD, " & _
                " MTI_DISEASE.C_GRP_CD, " & _
                " MTI_DISEASE.DEATH_GRP_CD, " & _
                " MTI_DISEASE.CAUSE_L_GRP_CD, " & _
                " MTI_DISEASE.CAUSE_DEATH_GRP_CD, " & _
                " MTI_DISEASE.CAUSE_4GRP_PTN, " & _
                " MTI_DISEASE.CAUSE_4DIGS_CD, " & _
                " MTI_DISEASE.ICD9_L_GRP_CD, " & _
                " MTI_DISEASE.ICD9_M_GRP_CD, " & _
                " MTI_DISEASE.ICD9_ASST_GRP1_CD, " & _
                " MTI_DISEASE.ICD9_ASST_GRP2_CD, " & _
                " MTI_DISEASE.ICD9_ASST_GRP3_CD, " & _
                " MTI_DISEASE.DISEASE_MNG_DIV, " & _
                " MTI_DISEASE.DISEASE_MNG_NO, " & _
                " MTI_DISEASE.HSP_DISEASE_FLG, " & _
                " MTI_DISEASE.AFTER_HSP_DISEASE_FLG, " & _
                " MTI_DISEASE.CNR_REG_STATUS_CD, " & _
                " MTI_DISEASE.CNR_REG_EXTRACT_DT, " & _
                " MTI_DISEASE.ICDO_MNG_DIV, " & _
                " MTI_DISEASE.ICDO_MNG_NO, " & _
                " MTI_DISEASE.ICDO_FORM_NM, " & _
                " MTI_DISEASE.DIRECT_DEATH_DISEASE_FLG, " & _
                " MTI_DISEASE.DIRECT_DEATH_CAUSE_FLG_V3, " & _
                " MTI_DISEASE.CAUSE_GRP_NM, " & _
                " MTI_DISEASE.CAUSE_4GRP_NM, " & _
                " MTI_DISEASE.DATA_CAPTURE_DT, " & _
                " MTI_DISEASE.NEW_REG_DT, " & _
                " MTI_DISEASE.LASTUPDUSER_CD, " & _
                " MTI_DISEASE.LASTUPD_DT "

    ''' <summary>
    ''' Chapter test on all three key columns. Removing operation rows is what makes MTI_OPE_DOCTOR
    ''' rows orphaned. The operation delete must therefore run before the operation-doctor delete
    ''' for both to be cleared in one pass.
    ''' </summary>
    Private Const sqlSel_MTI_OPE_DATA_CNT_PART As String = _
                vbTab & vbTab & "COUNT(MTI_OPE.PATIENT_NO) AS DATACOUNT "

    ''' <summary>
    ''' The DELETE joins back on the chapter triple only, so all OPE_SERIAL_NO rows under an
    ''' orphaned chapter go together. Their doctor rows then become orphans for the MTI_OPE_DOCTOR
    ''' statements. Written out again inline in sqlSel_MTI_OPE_DATA_ALL.
    ''' </summary>
    Private Const sqlSel_MTI_OPE_DATA_ALL_PART As String = _
                " MTI_OPE.PATIENT_NO, " & _
                " MTI_OPE.HSP_HISTORY_NO, " & _
                " MTI_OPE.CH_NO, " & _
                " MTI_OPE.OPE_SERIAL_NO, " & _
                " MTI_OPE.OPE_DIV, " & _
                " MTI_OPE.OPE_NM, " & _
                " MTI_OPE.OPE_DT, " & _
                " MTI_OPE.OPE_TIME, " & _
                " MTI_OPE.OPE_REQUIRED_TIME, " & _
                " MTI_OPE.OPE_AGE, " & _
                " MTI_OPE.OPE_MONTH_AGE, " & _
                " MTI_OPE.OPE_DAY_AGE, " & _
                " MTI_OPE.ANESTHESIA_DIV1, " & _
                " MTI_OPE.ANESTHESIA_TIME, " & _
                " MTI_OPE.ANESTHESIA_DIV2, " & _
                " MTI_OPE.ASST_DIV1, " & _
                " MTI_OPE.ASST_DIV2, " & _
                " MTI_OPE.REMARKS1, " & _
                " MTI_OPE.REMARKS2, " & _
                " MTI_OPE.SPT_DISEASE_SERIAL_NO, " & _
                " MTI_OPE.ICD9CM_CD, " & _
                " MTI_OPE.L_GRP_CD, " & _
                " MTI_OPE.M_GRP_CD, " & _
                " MTI_OPE.DIGS3_GRP_CD, " & _
                " MTI_OPE.MNG_DIV, " & _
                " MTI_OPE.MNG_NO, " & _
                " MTI_OPE.OPE_COUNT_CD, " & _
                " MTI_OPE.OPE_PART_CD, " & _
                " MTI_OPE.END_DT, " & _
                " MTI_OPE.END_TIME, " & _
                " MTI_OPE.SPT_DISEASE_NM, " & _
                " MTI_OPE.SPT_DISEASE_ICD10_CD, " & _
                " MTI_OPE.SPT_DISEASE_OUTCOME_CD, " & _
                " MTI_OPE.SPT_DISEASE_MNG_DIV1, " & _
                " MTI_OPE.SPT_DISEASE_MNG_NO, " & _
                " MTI_OPE.SCORE_CD, " & _
                " MTI_OPE.AFTER_OPE_DAYS, " & _
                " MTI_OPE.AFTER_OPE_CMPC_CHK, " & _
                " MTI_OPE.HSP_OPE_CD, " & _
                " MTI_OPE.PRE_OPE_DAYS, " & _
                " MTI_OPE.PLAN_EMERGENCY_CD, " & _
                " MTI_OPE.ASA_PS_GRP_CD, " & _
                " MTI_OPE.TIME_OUT_FLG, " & _
                " MTI_OPE.BLEEDING_VOLUME, " & _
                " MTI_OPE.BLOOD_TRAN_VOLUME, " & _
                " MTI_OPE.DATA_CAPTURE_DT, " & _
                " MTI_OPE.NEW_REG_DT, " & _
                " MTI_OPE.LASTUPDUSER_CD, " & _
                " MTI_OPE.LASTUPD_DT "

    ''' <summary>
    ''' The parent is MTI_OPE, matched on four columns including OPE_SERIAL_NO, not the chapter. A
    ''' doctor row whose chapter is gone but whose operation row still exists is not counted. It
    ''' qualifies only once that operation row has been removed. Example: operation (P1, 2, 1, 1)
    ''' exists and (P1, 2, 1, 2) is gone, so doctors under serial 2 qualify and those under serial 1
    ''' do not.
    ''' </summary>
    Private Const sqlSel_MTI_OPE_DOCTOR_DATA_CNT_PART As String = _
                vbTab & vbTab & "COUNT(MTI_OPE_DOCTOR.PATIENT_NO) AS DATACOUNT "

    ''' <summary>
    ''' Unlike the other lists, this text ends with no trailing space after LASTUPD_DT. In
    ''' sqlSel_MTI_OPE_DOCTOR_DATA_ALL the next piece begins with vbTab, which keeps the column name
    ''' and FROM apart; anything appended here must likewise begin with whitespace. The DELETE joins
    ''' back on all four keys, so every OPE_DOCTOR_SERIAL_NO under a missing operation goes.
    ''' </summary>
    Private Const sqlSel_MTI_OPE_DOCTOR_DATA_ALL_PART As String = _
                " MTI_OPE_DOCTOR.PATIENT_NO, " & _
                " MTI_OPE_DOCTOR.HSP_HISTORY_NO, " & _
                " MTI_OPE_DOCTOR.CH_NO, " & _
                " MTI_OPE_DOCTOR.OPE_SERIAL_NO, " & _
                " MTI_OPE_DOCTOR.OPE_DOCTOR_SERIAL_NO, " & _
                " MTI_OPE_DOCTOR.OPE_DOCTOR_DIV, " & _
                " MTI_OPE_DOCTOR.DOCTOR_CD, " & _
                " MTI_OPE_DOCTOR.LASTUPDUSER_CD, " & _
                " MTI_OPE_DOCTOR.LASTUPD_DT"

    ''' <summary>
    ''' Chapter test on all three key columns, the same as MTI_WARD.
    ''' </summary>
    Private Const sqlSel_MTI_TEST_DATA_CNT_PART As String = _
                vbTab & vbTab & "COUNT(MTI_TEST.PATIENT_NO) AS DATACOUNT "

    ''' <summary>
    ''' 22 columns with TEST_SERIAL_NO below the chapter key. The DELETE joins back on the triple,
    ''' so all tests under an orphaned chapter go together. The column names after the serial match
    ''' MTI_CARE one for one, with the TEST_ prefix in place of CARE_. Written out again inline in
    ''' sqlSel_MTI_TEST_DATA_ALL.
    ''' </summary>
    Private Const sqlSel_MTI_TEST_DATA_ALL_PART As String = _
                " MTI_TEST.PATIENT_NO, " & _
                " MTI_TEST.HSP_HISTORY_NO, " & _
                " MTI_TEST.CH_NO, " & _
                " MTI_TEST.TEST_SERIAL_NO, " & _
                " MTI_TEST.TEST_DIV, " & _
                " MTI_TEST.TEST_NM, " & _
                " MTI_TEST.TEST_DT, " & _
                " MTI_TEST.ASST_DIV, " & _
                " MTI_TEST.REMARKS1, " & _
                " MTI_TEST.REMARKS2, " & _
                " MTI_TEST.ICD9CM_CD, " & _
                " MTI_TEST.L_GRP_CD, " & _
                " MTI_TEST.M_GRP_CD, " & _
                " MTI_TEST.DIGS3_GRP_CD, " & _
                " MTI_TEST.MNG_DIV, " & _
                " MTI_TEST.MNG_NO, " & _
                " MTI_TEST.SCORE_CD, " & _
                " MTI_TEST.HSP_OPE_CD, " & _
                " MTI_TEST.DATA_CAPTURE_DT, " & _
                " MTI_TEST.NEW_REG_DT, " & _
                " MTI_TEST.LASTUPDUSER_CD, " & _
                " MTI_TEST.LASTUPD_DT "

    ''' <summary>
    ''' Chapter test on all three key columns, the same as MTI_WARD.
    ''' </summary>
    Private Const sqlSel_MTI_CARE_DATA_CNT_PART As String = _
                vbTab & vbTab & "COUNT(MTI_CARE.PATIENT_NO) AS DATACOUNT "

    ''' <summary>
    ''' 22 columns, laid out like MTI_TEST with CARE_ in place of TEST_. The DELETE joins back on
    ''' the chapter triple, so every CARE_SERIAL_NO under an orphaned chapter goes. Written out
    ''' again inline in sqlSel_MTI_CARE_DATA_ALL.
    ''' </summary>
    Private Const sqlSel_MTI_CARE_DATA_ALL_PART As String = _
                " MTI_CARE.PATIENT_NO, " & _
                " MTI_CARE.HSP_HISTORY_NO, " & _
                " MTI_CARE.CH_NO, " & _
                " MTI_CARE.CARE_SERIAL_NO, " & _
                " MTI_CARE.CARE_DIV, " & _
                " MTI_CARE.CARE_NM, " & _
                " MTI_CARE.CARE_DT, " & _
                " MTI_CARE.ASST_DIV, " & _
                " MTI_CARE.REMARKS1, " & _
                " MTI_CARE.REMARKS2, " & _
                " MTI_CARE.ICD9CM_CD, " & _
                " MTI_CARE.L_GRP_CD, " & _
                " MTI_CARE.M_GRP_CD, " & _
                " MTI_CARE.DIGS3_GRP_CD, " & _
                " MTI_CARE.MNG_DIV, " & _
                " MTI_CARE.MNG_NO, " & _
                " MTI_CARE.SCORE_CD, " & _
                " MTI_CARE.HSP_OPE_CD, " & _
                " MTI_CARE.DATA_CAPTURE_DT, " & _
                " MTI_CARE.NEW_REG_DT, " & _
                " MTI_CARE.LASTUPDUSER_CD, " & _
                " MTI_CARE.LASTUPD_DT "

    ''' <summary>
    ''' Chapter test on all three key columns. MTI_ASST1 has no serial below the chapter key, so
    ''' each matching chapter triple counts once per row that carries it.
    ''' </summary>
    Private Const sqlSel_MTI_ASST1_DATA_CNT_PART As String = _
                vbTab & vbTab & "COUNT(MTI_ASST1.PATIENT_NO) AS DATACOUNT "

    ''' <summary>
    ''' 137 columns: 3 key columns, ASST_ITM001 to ASST_ITM132, then the two last-update columns.
    ''' ASST_ITMnnn sits at ordinal nnn + 3 counting from 1; for example, ASST_ITM100 is column 103.
    ''' Inserting a column shifts every later position. The DELETE joins back on the chapter triple.
    ''' Written out again inline in sqlSel_MTI_ASST1_DATA_ALL.
    ''' </summary>
    Private Const sqlSel_MTI_ASST1_DATA_ALL_PART As String = _
                " MTI_ASST1.PATIENT_NO, " & _
                " MTI_ASST1.HSP_HISTORY_NO, " & _
                " MTI_ASST1.CH_NO, " & _
                " MTI_ASST1.ASST_ITM001, " & _
                " MTI_ASST1.ASST_ITM002, " & _
                " MTI_ASST1.ASST_ITM003, " & _
                " MTI_ASST1.ASST_ITM004, " & _
                " MTI_ASST1.ASST_ITM005, " & _
                " MTI_ASST1.ASST_ITM006, " & _
                " MTI_ASST1.ASST_ITM007, " & _
                " MTI_ASST1.ASST_ITM008, " & _
                " MTI_ASST1.ASST_ITM009, " & _
                " MTI_ASST1.ASST_ITM010, " & _
                " MTI_ASST1.ASST_ITM011, " & _
                " MTI_ASST1.ASST_ITM012, " & _
                " MTI_ASST1.ASST_ITM013, " & _
                " MTI_ASST1.ASST_ITM014, " & _
                " MTI_ASST1.ASST_ITM015, " & _
                " MTI_ASST1.ASST_ITM016, " & _
                " MTI_ASST1.ASST_ITM017, " & _
                " MTI_ASST1.ASST_ITM018, " & _
                " MTI_ASST1.ASST_ITM019, " & _
                " MTI_ASST1.ASST_ITM020, " & _
                " MTI_ASST1.ASST_ITM021, " & _
                " MTI_ASST1.ASST_ITM022, " & _
                " MTI_ASST1.ASST_ITM023, " & _
                " MTI_ASST1.ASST_ITM024, " & _
                " MTI_ASST1.ASST_ITM025, " & _
                " MTI_ASST1.ASST_ITM026, " & _
                " MTI_ASST1.ASST_ITM027, " & _
                " MTI_ASST1.ASST_ITM028, " & _
                " MTI_ASST1.ASST_ITM029, " & _
                " MTI_ASST1.ASST_ITM030, " & _
                " MTI_ASST1.ASST_ITM031, " & _
                " MTI_ASST1.ASST_ITM032, " & _
                " MTI_ASST1.ASST_ITM033, " & _
                " MTI_ASST1.ASST_ITM034, " & _
                " MTI_ASST1.ASST_ITM035, " & _
                " MTI_ASST1.ASST_ITM036, " & _
                " MTI_ASST1.ASST_ITM037, " & _
                " MTI_ASST1.ASST_ITM038, " & _
                " MTI_ASST1.ASST_ITM039, " & _
                " MTI_ASST1.ASST_ITM040, " & _
                " MTI_ASST1.ASST_ITM041, " & _
                " MTI_ASST1.ASST_ITM042, " & _
                " MTI_ASST1.ASST_ITM043, " & _
                " MTI_ASST1.ASST_ITM044, " & _
                " MTI_ASST1.ASST_ITM045, " & _
                " MTI_ASST1.ASST_ITM046, " & _
                " MTI_ASST1.ASST_ITM047, " & _
                " MTI_ASST1.ASST_ITM048, " & _
                " MTI_ASST1.ASST_ITM049, " & _
                " MTI_ASST1.ASST_ITM050, " & _
                " MTI_ASST1.ASST_ITM051, " & _
                " MTI_ASST1.ASST_ITM052, " & _
                " MTI_ASST1.ASST_ITM053, " & _
                " MTI_ASST1.ASST_ITM054, " & _
                " MTI_ASST1.ASST_ITM055, " & _
                " MTI_ASST1.ASST_ITM056, " & _
                " MTI_ASST1.ASST_ITM057, " & _
                " MTI_ASST1.ASST_ITM058, " & _
                " MTI_ASST1.ASST_ITM059, " & _
                " MTI_ASST1.ASST_ITM060, " & _
                " MTI_ASST1.ASST_ITM061, " & _
                " MTI_ASST1.ASST_ITM062, " & _
                " MTI_ASST1.ASST_ITM063, " & _
                " MTI_ASST1.ASST_ITM064, " & _
                " MTI_ASST1.ASST_ITM065, " & _
                " MTI_ASST1.ASST_ITM066, " & _
                " MTI_ASST1.ASST_ITM067, " & _
                " MTI_ASST1.ASST_ITM068, " & _
                " MTI_ASST1.ASST_ITM069, " & _
                " MTI_ASST1.ASST_ITM070, " & _
                " MTI_ASST1.ASST_ITM071, " & _
                " MTI_ASST1.ASST_ITM072, " & _
                " MTI_ASST1.ASST_ITM073, " & _
                " MTI_ASST1.ASST_ITM074, " & _
                " MTI_ASST1.ASST_ITM075, " & _
                " MTI_ASST1.ASST_ITM076, " & _
                " MTI_ASST1.ASST_ITM077, " & _
                " MTI_ASST1.ASST_ITM078, " & _
                " MTI_ASST1.ASST_ITM079, " & _
                " MTI_ASST1.ASST_ITM080, " & _
                " MTI_ASST1.ASST_ITM081, " & _
                " MTI_ASST1.ASST_ITM082, " & _
                " MTI_ASST1.ASST_ITM083, " & _
                " MTI_ASST1.ASST_ITM084, " & _
                " MTI_ASST1.ASST_ITM085, " & _
                " MTI_ASST1.ASST_ITM086, " & _
                " MTI_ASST1.ASST_ITM087, " & _
                " MTI_ASST1.ASST_ITM088, " & _
                " MTI_ASST1.ASST_ITM089, " & _
                " MTI_ASST1.ASST_ITM090, " & _
                " MTI_ASST1.ASST_ITM091, " & _
                " MTI_ASST1.ASST_ITM092, " & _
                " MTI_ASST1.ASST_ITM093, " & _
                " MTI_ASST1.ASST_ITM094, " & _
                " MTI_ASST1.ASST_ITM095, " & _
                " MTI_ASST1.ASST_ITM096, " & _
                " MTI_ASST1.ASST_ITM097, " & _
                " MTI_ASST1.ASST_ITM098, " & _
                " MTI_ASST1.ASST_ITM099, " & _
                " MTI_ASST1.ASST_ITM100, " & _
                " MTI_ASST1.ASST_ITM101, " & _
                " MTI_ASST1.ASST_ITM102, " & _
                " MTI_ASST1.ASST_ITM103, " & _
                " MTI_ASST1.ASST_ITM104, " & _
                " MTI_ASST1.ASST_ITM105, " & _
                " MTI_ASST1.ASST_ITM106, " & _
                " MTI_ASST1.ASST_ITM107, " & _
                " MTI_ASST1.ASST_ITM108, " & _
                " MTI_ASST1.ASST_ITM109, " & _
                " MTI_ASST1.ASST_ITM110, " & _
                " MTI_ASST1.ASST_ITM111, " & _
                " MTI_ASST1.ASST_ITM112, " & _
                " MTI_ASST1.ASST_ITM113, " & _
                " MTI_ASST1.ASST_ITM114, " & _
                " MTI_ASST1.ASST_ITM115, " & _
                " MTI_ASST1.ASST_ITM116, " & _
                " MTI_ASST1.ASST_ITM117, " & _
                " MTI_ASST1.ASST_ITM118, " & _
                " MTI_ASST1.ASST_ITM119, " & _
                " MTI_ASST1.ASST_ITM120, " & _
                " MTI_ASST1.ASST_ITM121, " & _
                " MTI_ASST1.ASST_ITM122, " & _
                " MTI_ASST1.ASST_ITM123, " & _
                " MTI_ASST1.ASST_ITM124, " & _
                " MTI_ASST1.ASST_ITM125, " & _
                " MTI_ASST1.ASST_ITM126, " & _
                " MTI_ASST1.ASST_ITM127, " & _
                " MTI_ASST1.ASST_ITM128, " & _
                " MTI_ASST1.ASST_ITM129, " & _
                " MTI_ASST1.ASST_ITM130, " & _
                " MTI_ASST1.ASST_ITM131, " & _
                " MTI_ASST1.ASST_ITM132, " & _
                " MTI_ASST1.LASTUPDUSER_CD, " & _
                " MTI_ASST1.LASTUPD_DT "

    ''' <summary>
    ''' Chapter test on all three key columns, the same as MTI_ASST1.
    ''' </summary>
    Private Const sqlSel_MTI_ASST2_DATA_CNT_PART As String = _
                vbTab & vbTab & "COUNT(MTI_ASST2.PATIENT_NO) AS DATACOUNT "

    ''' <summary>
    ''' 113 columns in blocks that are not in numeric order. After the 3 key columns come TEXT1-12,
    ''' NUMBER1-12, DATE1-12 and COMBO1-12, then TEXT13-30, NUMBER13-30 and COMBO13-36, then the two
    ''' last-update columns. DATE stops at 12. TEXT13 is therefore column 52, not column 16; adding
    ''' a column to one block shifts every later block. Written out again inline in
    ''' sqlSel_MTI_ASST2_DATA_ALL.
    ''' </summary>
    Private Const sqlSel_MTI_ASST2_DATA_ALL_PART As String = _
                " MTI_ASST2.PATIENT_NO, " & _
                " MTI_ASST2.HSP_HISTORY_NO, " & _
                " MTI_ASST2.CH_NO, " & _
                " MTI_ASST2.TEXT1, " & _
                " MTI_ASST2.TEXT2, " & _
                " MTI_ASST2.TEXT3, " & _
                " MTI_ASST2.TEXT4, " & _
                " MTI_ASST2.TEXT5, " & _
                " MTI_ASST2.TEXT6, " & _
                " MTI_ASST2.TEXT7, " & _
                " MTI_ASST2.TEXT8, " & _
                " MTI_ASST2.TEXT9, " & _
                " MTI_ASST2.TEXT10, " & _
                " MTI_ASST2.TEXT11, " & _
                " MTI_ASST2.TEXT12, " & _
                " MTI_ASST2.NUMBER1, " & _
                " MTI_ASST2.NUMBER2, " & _
                " MTI_ASST2.NUMBER3, " & _
                " MTI_ASST2.NUMBER4, " & _
                " MTI_ASST2.NUMBER5, " & _
                " MTI_ASST2.NUMBER6, " & _
                " MTI_ASST2.NUMBER7, " & _
                " MTI_ASST2.NUMBER8, " & _
                " MTI_ASST2.NUMBER9, " & _
                " MTI_ASST2.NUMBER10, " & _
                " MTI_ASST2.NUMBER11, " & _
                " MTI_ASST2.NUMBER12, " & _
                " MTI_ASST2.DATE1, " & _
                " MTI_ASST2.DATE2, " & _
                " MTI_ASST2.DATE3, " & _
                " MTI_ASST2.DATE4, " & _
                " MTI_ASST2.DATE5, " & _
                " MTI_ASST2.DATE6, " & _
                " MTI_ASST2.DATE7, " & _
                " MTI_ASST2.DATE8, " & _
                " MTI_ASST2.DATE9, " & _
                " MTI_ASST2.DATE10, " & _
                " MTI_ASST2.DATE11, " & _
                " MTI_ASST2.DATE12, " & _
                " MTI_ASST2.COMBO1, " & _
                " MTI_ASST2.COMBO2, " & _
                " MTI_ASST2.COMBO3, " & _
                " MTI_ASST2.COMBO4, " & _
                " MTI_ASST2.COMBO5, " & _
                " MTI_ASST2.COMBO6, " & _
                " MTI_ASST2.COMBO7, " & _
                " MTI_ASST2.COMBO8, " & _
                " MTI_ASST2.COMBO9, " & _
                " MTI_ASST2.COMBO10, " & _
                " MTI_ASST2.COMBO11, " & _
                " MTI_ASST2.COMBO12, " & _
                " MTI_ASST2.TEXT13, " & _
                " MTI_ASST2.TEXT14, " & _
                " MTI_ASST2.TEXT15, " & _
                " MTI_ASST2.TEXT16, " & _
                " MTI_ASST2.TEXT17, " & _
                " MTI_ASST2.TEXT18, " & _
                " MTI_ASST2.TEXT19, " & _
                " MTI_ASST2.TEXT20, " & _
                " MTI_ASST2.TEXT21, " & _
                " MTI_ASST2.TEXT22, " & _
                " MTI_ASST2.TEXT23, " & _
                " MTI_ASST2.TEXT24, " & _
                " MTI_ASST2.TEXT25, " & _
                " MTI_ASST2.TEXT26, " & _
                " MTI_ASST2.TEXT27, " & _
                " MTI_ASST2.TEXT28, " & _
                " MTI_ASST2.TEXT29, " & _
                " MTI_ASST2.TEXT30, " & _
                " MTI_ASST2.NUMBER13, " & _
                " MTI_ASST2.NUMBER14, " & _
                " MTI_ASST2.NUMBER15, " & _
                " MTI_ASST2.NUMBER16, " & _
                " MTI_ASST2.NUMBER17, " & _
                " MTI_ASST2.NUMBER18, " & _
                " MTI_ASST2.NUMBER19, " & _
                " MTI_ASST2.NUMBER20, " & _
                " MTI_ASST2.NUMBER21, " & _
                " MTI_ASST2.NUMBER22, " & _
                " MTI_ASST2.NUMBER23, " & _
                " MTI_ASST2.NUMBER24, " & _
                " MTI_ASST2.NUMBER25, " & _
                " MTI_ASST2.NUMBER26, " & _
                " MTI_ASST2.NUMBER27, " & _
                " MTI_ASST2.NUMBER28, " & _
                " MTI_ASST2.NUMBER29, " & _
                " MTI_ASST2.NUMBER30, " & _
                " MTI_ASST2.COMBO13, " & _
                " MTI_ASST2.COMBO14, " & _
                " MTI_ASST2.COMBO15, " & _
                " MTI_ASST2.COMBO16, " & _
                " MTI_ASST2.COMBO17, " & _
                " MTI_ASST2.COMBO18, " & _
                " MTI_ASST2.COMBO19, " & _
                " MTI_ASST2.COMBO20, " & _
                " MTI_ASST2.COMBO21, " & _
                " MTI_ASST2.COMBO22, " & _
                " MTI_ASST2.COMBO23, " & _
                " MTI_ASST2.COMBO24, " & _
                " MTI_ASST2.COMBO25, " & _
                " MTI_ASST2.COMBO26, " & _
                " MTI_ASST2.COMBO27, " & _
                " MTI_ASST2.COMBO28, " & _
                " MTI_ASST2.COMBO29, " & _
                " MTI_ASST2.COMBO30, " & _
                " MTI_ASST2.COMBO31, " & _
                " MTI_ASST2.COMBO32, " & _
                " MTI_ASST2.COMBO33, " & _
                " MTI_ASST2.COMBO34, " & _
                " MTI_ASST2.COMBO35, " & _
                " MTI_ASST2.COMBO36, " & _
                " MTI_ASST2.LASTUPDUSER_CD, " & _
                " MTI_ASST2.LASTUPD_DT "

    ''' <summary>
    ''' Chapter test on all three key columns, the same as MTI_WARD.
    ''' </summary>
    Private Const sqlSel_MTI_EMERGENCY_DATA_CNT_PART As String = _
                vbTab & vbTab & "COUNT(MTI_EMERGENCY.PATIENT_NO) AS DATACOUNT "

    ''' <summary>
    ''' 21 columns with EMERGENCY_SERIAL_NO below the chapter key. The DELETE joins back on the
    ''' triple, so every emergency row under an orphaned chapter goes. In that delete, the comma
    ''' after HSP_HISTORY_NO is followed directly by vbTab, and the tab is the only separator before
    ''' CH_NO. Written out again inline in sqlSel_MTI_EMERGENCY_DATA_ALL.
    ''' </summary>
    Private Const sqlSel_MTI_EMERGENCY_DATA_ALL_PART As String = _
                " MTI_EMERGENCY.PATIENT_NO, " & _
                " MTI_EMERGENCY.HSP_HISTORY_NO, " & _
                " MTI_EMERGENCY.CH_NO, " & _
                " MTI_EMERGENCY.EMERGENCY_SERIAL_NO, " & _
                " MTI_EMERGENCY.IN_METHOD_CD, " & _
                " MTI_EMERGENCY.OUT_METHOD_CD, " & _
                " MTI_EMERGENCY.ENTERING_DT, " & _
                " MTI_EMERGENCY.ENTERING_TIME, " & _
                " MTI_EMERGENCY.LEAVING_DT, " & _
                " MTI_EMERGENCY.LEAVING_TIME, " & _
                " MTI_EMERGENCY.ENTERING_AGE, " & _
                " MTI_EMERGENCY.ENTERING_MONTH_AGE, " & _
                " MTI_EMERGENCY.ENTERING_DAY_AGE, " & _
                " MTI_EMERGENCY.LEAVING_AGE, " & _
                " MTI_EMERGENCY.LEAVING_MONTH_AGE, " & _
                " MTI_EMERGENCY.LEAVING_DAY_AGE, " & _
                " MTI_EMERGENCY.IN_ROOM_DAYS, " & _
                " MTI_EMERGENCY.SEVERE_CD, " & _
                " MTI_EMERGENCY.MED_REQUIRED_TIME, " & _
                " MTI_EMERGENCY.LASTUPDUSER_CD, " & _
                " MTI_EMERGENCY.LASTUPD_DT "

    ''' <summary>
    ''' Chapter test on all three key columns. MTI_CB is the parent of MTI_CB_CHILD, which is the
    ''' parent of MTI_CB_SB. Deleting in the order MTI_CB, MTI_CB_CHILD, MTI_CB_SB is what clears a
    ''' whole birth record in one pass.
    ''' </summary>
    Private Const sqlSel_MTI_CB_DATA_CNT_PART As String = _
                vbTab & vbTab & "COUNT(MTI_CB.PATIENT_NO) AS DATACOUNT "

    ''' <summary>
    ''' 25 columns keyed by the chapter triple alone. The DELETE joins back on those three, so every
    ''' row under an orphaned chapter goes. Its children in MTI_CB_CHILD become orphans only after
    ''' this delete runs. Written out again inline in sqlSel_MTI_CB_DATA_ALL.
    ''' </summary>
    Private Const sqlSel_MTI_CB_DATA_ALL_PART As String = _
                " MTI_CB.PATIENT_NO, " & _
                " MTI_CB.HSP_HISTORY_NO, " & _
                " MTI_CB.CH_NO, " & _
                " MTI_CB.CB_DT, " & _
                " MTI_CB.CB_AGE, " & _
                " MTI_CB.CB_MONTH_AGE, " & _
                " MTI_CB.GESTATIONAL_WEEK_COUNT, " & _
                " MTI_CB.GESTATIONAL_DAY_COUNT, " & _
                " MTI_CB.CHD_COUNT, " & _
                " MTI_CB.CB_DIV1, " & _
                " MTI_CB.CB_DIV2, " & _
                " MTI_CB.CB_DIV3, " & _
                " MTI_CB.CB_DIV4, " & _
                " MTI_CB.PREMATURE_BIRTH, " & _
                " MTI_CB.MISCARRIAGE, " & _
                " MTI_CB.BLEEDING_VOLUME, " & _
                " MTI_CB.CAESAREAN_OPE_CD, " & _
                " MTI_CB.CB_CHK1, " & _
                " MTI_CB.CB_CHK2, " & _
                " MTI_CB.CB_CHK3, " & _
                " MTI_CB.REMARKS, " & _
                " MTI_CB.DATA_CAPTURE_DT, " & _
                " MTI_CB.NEW_REG_DT, " & _
                " MTI_CB.LASTUPDUSER_CD, " & _
                " MTI_CB.LASTUPD_DT "

    ''' <summary>
    ''' The parent is MTI_CB, matched on the chapter triple, not MTI_CH itself. A child row whose
    ''' chapter is gone while its MTI_CB row remains is not counted until the MTI_CB delete has run.
    ''' </summary>
    Private Const sqlSel_MTI_CB_CHILD_DATA_CNT_PART As String = _
                vbTab & vbTab & "COUNT(MTI_CB_CHILD.PATIENT_NO) AS DATACOUNT "

    ''' <summary>
    ''' 30 columns with CB_SERIAL_NO below the chapter triple. The DELETE's derived table carries
    ''' only the three chapter keys, so every CB_SERIAL_NO under a missing MTI_CB row goes together.
    ''' That is exact because the orphan test does not depend on the serial. Written out again
    ''' inline in sqlSel_MTI_CB_CHILD_DATA_ALL.
    ''' </summary>
    Private Const sqlSel_MTI_CB_CHILD_DATA_ALL_PART As String = _
                " MTI_CB_CHILD.PATIENT_NO, " & _
                " MTI_CB_CHILD.HSP_HISTORY_NO, " & _
                " MTI_CB_CHILD.CH_NO, " & _
                " MTI_CB_CHILD.CB_SERIAL_NO, " & _
                " MTI_CB_CHILD.GENDER_CD, " & _
                " MTI_CB_CHILD.NEWBORN_STATURE, " & _
                " MTI_CB_CHILD.NEWBORN_WEIGHT, " & _
                " MTI_CB_CHILD.APGARSCORE_1MIN, " & _
                " MTI_CB_CHILD.APGARSCORE_5MIN, " & _
                " MTI_CB_CHILD.IMMATURE, " & _
                " MTI_CB_CHILD.DEFORMITY, " & _
                " MTI_CB_CHILD.STILLBIRTH, " & _
                " MTI_CB_CHILD.CB_PTN1, " & _
                " MTI_CB_CHILD.CB_PTN2, " & _
                " MTI_CB_CHILD.CB_PTN3, " & _
                " MTI_CB_CHILD.CB_PTN4, " & _
                " MTI_CB_CHILD.NEWBORN_NO, " & _
                " MTI_CB_CHILD.CHD_CB_DT, " & _
                " MTI_CB_CHILD.CHD_CB_TIME, " & _
                " MTI_CB_CHILD.CHD_BLOODTYPE_CD, " & _
                " MTI_CB_CHILD.CHD_RH_CD, " & _
                " MTI_CB_CHILD.CHD_PATIENT_NO, " & _
                " MTI_CB_CHILD.CHD_REMARKS, " & _
                " MTI_CB_CHILD.CHD_CB_CHK1, " & _
                " MTI_CB_CHILD.CHD_CB_CHK2, " & _
                " MTI_CB_CHILD.CHD_CB_CHK3, " & _
                " MTI_CB_CHILD.CHD_CB_CHK4, " & _
                " MTI_CB_CHILD.CHD_CB_CHK5, " & _
                " MTI_CB_CHILD.LASTUPDUSER_CD, " & _
                " MTI_CB_CHILD.LASTUPD_DT "

    ''' <summary>
    ''' The parent is MTI_CB_CHILD, matched on four columns including CB_SERIAL_NO. Example: child
    ''' rows exist for (P1, 2, 1, 1) but not for (P1, 2, 1, 2). Stillbirth rows under serial 2 are
    ''' counted; those under serial 1 are not.
    ''' </summary>
    Private Const sqlSel_MTI_CB_SB_DATA_CNT_PART As String = _
                vbTab & vbTab & "COUNT(MTI_CB_SB.PATIENT_NO) AS DATACOUNT "

    ''' <summary>
    ''' 16 columns with SB_NO below the four-part key. The DELETE joins back on all four keys, so
    ''' every SB_NO under a missing child row goes together. Written out again inline in
    ''' sqlSel_MTI_CB_SB_DATA_ALL.
    ''' </summary>
    Private Const sqlSel_MTI_CB_SB_DATA_ALL_PART As String = _
                " MTI_CB_SB.PATIENT_NO, " & _
                " MTI_CB_SB.HSP_HISTORY_NO, " & _
                " MTI_CB_SB.CH_NO, " & _
                " MTI_CB_SB.CB_SERIAL_NO, " & _
                " MTI_CB_SB.SB_NO, " & _
                " MTI_CB_SB.SB_DT, " & _
                " MTI_CB_SB.SB_TIME, " & _
                " MTI_CB_SB.WEEK_COUNT, " & _
                " MTI_CB_SB.SB_LCT, " & _
                " MTI_CB_SB.AUTOPSY_CHK, " & _
                " MTI_CB_SB.AUTOPSY_NO, " & _
                " MTI_CB_SB.INDUCED_ABORTION_CHK, " & _
                " MTI_CB_SB.MOTHER_CMPC_CHK, " & _
                " MTI_CB_SB.REMARKS, " & _
                " MTI_CB_SB.LASTUPDUSER_CD, " & _
                " MTI_CB_SB.LASTUPD_DT "

    ''' <summary>
    ''' The parent depends on HSP_HISTORY_NO. When it is 0, the row belongs to the patient alone and
    ''' is orphaned when XTI_BASICINFO has no such patient. When it is above 0, the row is orphaned
    ''' when no MTI_HSP row matches the patient and admission, whether or not the patient row
    ''' exists. Example: (P1, 0) with no patient row qualifies. (P1, 3) with the patient present but
    ''' no admission 3 qualifies. (P1, 0) with the patient present but no admissions is kept. A
    ''' negative or NULL HSP_HISTORY_NO satisfies neither branch, so such rows are never counted,
    ''' listed or deleted. CH_NO is never tested.
    ''' </summary>
    Private Const sqlSel_MTI_LENDITM_DATA_CNT_PART As String = _
                vbTab & vbTab & "COUNT(MTI_LENDITM.PATIENT_NO) AS DATACOUNT "

    ''' <summary>
    ''' 29 columns. The DELETE joins back on PATIENT_NO and HSP_HISTORY_NO only. The two-branch test
    ''' depends on nothing else in the row, so every row sharing that pair shares its status.
    ''' Written out again inline in sqlSel_MTI_LENDITM_DATA_ALL.
    ''' </summary>
    Private Const sqlSel_MTI_LENDITM_DATA_ALL_PART As String = _
                " MTI_LENDITM.PATIENT_NO, " & _
                " MTI_LENDITM.HSP_HISTORY_NO, " & _
                " MTI_LENDITM.CH_NO, " & _
                " MTI_LENDITM.RECORD_COUNT, " & _
                " MTI_LENDITM.RECORD_RECEIPT_DT, " & _
                " MTI_LENDITM.RECORD_RECIPIENT_CD, " & _
                " MTI_LENDITM.RECORD_KEEPLCT_CD, " & _
                " MTI_LENDITM.RECORD_ARG_STATUS_CD, " & _
                " MTI_LENDITM.RECORD_MNGSTATUS_CD, " & _
                " MTI_LENDITM.SUMMARY_COUNT, " & _
                " MTI_LENDITM.SUMMARY_RECEIPT_DT, " & _
                " MTI_LENDITM.SUMMARY_KEEPLCT_CD, " & _
                " MTI_LENDITM.SUMMARY_MAKER_CD, " & _
                " MTI_LENDITM.SUMMARY_MNGSTATUS_CD, " & _
                " MTI_LENDITM.OTHER1_COUNT, " & _
                " MTI_LENDITM.OTHER1_RECEIPT_DT, " & _
                " MTI_LENDITM.OTHER1_KEEPLCT_CD, " & _
                " MTI_LENDITM.OTHER1_MNGSTATUS_CD, " & _
                " MTI_LENDITM.OTHER2_COUNT, " & _
                " MTI_LENDITM.OTHER2_RECEIPT_DT, " & _
                " MTI_LENDITM.OTHER2_KEEPLCT_CD, " & _
                " MTI_LENDITM.OTHER2_MNGSTATUS_CD, " & _
                " MTI_LENDITM.OTHER3_COUNT, " & _
                " MTI_LENDITM.OTHER3_RECEIPT_DT, " & _
                " MTI_LENDITM.OTHER3_KEEPLCT_CD, " & _
                " MTI_LENDITM.OTHER3_MNGSTATUS_CD, " & _
                " MTI_LENDITM.SUMMARY_APPROVAL_DT, " & _
                " MTI_LENDITM.LASTUPDUSER_CD, " & _
                " MTI_LENDITM.LASTUPD_DT "

    ''' <summary>
    ''' Same two-branch rule as MTI_LENDITM: HSP_HISTORY_NO 0 is checked against XTI_BASICINFO,
    ''' above 0 against MTI_HSP, and negative or NULL values against nothing, so those rows are
    ''' never removed. Lending rows are tested separately from MTI_LENDITM, so each table can hold
    ''' orphans the other does not.
    ''' </summary>
    Private Const sqlSel_MTI_LEND_DATA_CNT_PART As String = _
                vbTab & vbTab & "COUNT(MTI_LEND.PATIENT_NO) AS DATACOUNT "

    ''' <summary>
    ''' 24 columns. The DELETE joins back on PATIENT_NO and HSP_HISTORY_NO, so every LENDITEM_CD and
    ''' LENDSERIAL_NO under an orphaned pair goes together. Written out again inline in
    ''' sqlSel_MTI_LEND_DATA_ALL.
    ''' </summary>
    Private Const sqlSel_MTI_LEND_DATA_ALL_PART As String = _
                " MTI_LEND.PATIENT_NO, " & _
                " MTI_LEND.HSP_HISTORY_NO, " & _
                " MTI_LEND.CH_NO, " & _
                " MTI_LEND.LENDITEM_CD, " & _
                " MTI_LEND.LENDSERIAL_NO, " & _
                " MTI_LEND.SLIP_CD, " & _
                " MTI_LEND.LENDAIM_CD, " & _
                " MTI_LEND.LCT_CD, " & _
                " MTI_LEND.ISSUE_DT, " & _
                " MTI_LEND.EXPECTBACK_DT, " & _
                " MTI_LEND.URGEDBACK_DT, " & _
                " MTI_LEND.BACK_DT, " & _
                " MTI_LEND.BORROWER_DIV, " & _
                " MTI_LEND.BORROWER_CD, " & _
                " MTI_LEND.BORROWER_NM, " & _
                " MTI_LEND.TAKER_DIV, " & _
                " MTI_LEND.TAKER_CD, " & _
                " MTI_LEND.TAKER_NM, " & _
                " MTI_LEND.LENDCLERK_CD, " & _
                " MTI_LEND.BACKCLERK_CD, " & _
                " MTI_LEND.REMARKS, " & _
                " MTI_LEND.IN_OUT_HSP_DIV, " & _
                " MTI_LEND.LASTUPDUSER_CD, " & _
                " MTI_LEND.LASTUPD_DT "

    ''' <summary>
    ''' Chapter test on all three key columns, the same as MTI_WARD.
    ''' </summary>
    Private Const sqlSel_MTI_INSPECT_DATA_CNT_PART As String = _
                vbTab & vbTab & "COUNT(MTI_INSPECT.PATIENT_NO) AS DATACOUNT "

    ''' <summary>
    ''' 171 columns. The first 6 are the 3 key columns and INSPECT1_DT to INSPECT3_DT. Then come
    ''' forty groups of four, INSPECTnnn_1 to _3 plus DOCTORnnn_CD, followed by AUDITOR_CD,
    ''' FINISHING_FLG, INSPECT_FINISHING_DT and the two last-update columns. Group nnn starts at
    ''' ordinal 4 × nnn + 3, so group 040 starts at 163. The DELETE joins back on the chapter
    ''' triple. Written out again inline in sqlSel_MTI_INSPECT_DATA_ALL.
    ''' </summary>
    Private Const sqlSel_MTI_INSPECT_DATA_ALL_PART As String = _
                " MTI_INSPECT.PATIENT_NO, " & _
                " MTI_INSPECT.HSP_HISTORY_NO, " & _
                " MTI_INSPECT.CH_NO, " & _
                " MTI_INSPECT.INSPECT1_DT, " & _
                " MTI_INSPECT.INSPECT2_DT, " & _
                " MTI_INSPECT.INSPECT3_DT, " & _
                " MTI_INSPECT.INSPECT001_1, " & _
                " MTI_INSPECT.INSPECT001_2, " & _
                " MTI_INSPECT.INSPECT001_3, " & _
                " MTI_INSPECT.DOCTOR001_CD, " & _
                " MTI_INSPECT.INSPECT002_1, " & _
                " MTI_INSPECT.INSPECT002_2, " & _
                " MTI_INSPECT.INSPECT002_3, " & _
                " MTI_INSPECT.DOCTOR002_CD, " & _
                " MTI_INSPECT.INSPECT003_1, " & _
                " MTI_INSPECT.INSPECT003_2, " & _
                " MTI_INSPECT.INSPECT003_3, " & _
                " MTI_INSPECT.DOCTOR003_CD, " & _
                " MTI_INSPECT.INSPECT004_1, " & _
                " MTI_INSPECT.INSPECT004_2, " & _
                " MTI_INSPECT.INSPECT004_3, " & _
                " MTI_INSPECT.DOCTOR004_CD, " & _
                " MTI_INSPECT.INSPECT005_1, " & _
                " MTI_INSPECT.INSPECT005_2, " & _
                " MTI_INSPECT.INSPECT005_3, " & _
                " MTI_INSPECT.DOCTOR005_CD, " & _
                " MTI_INSPECT.INSPECT006_1, " & _
                " MTI_INSPECT.INSPECT006_2, " & _
                " MTI_INSPECT.INSPECT006_3, " & _
                " MTI_INSPECT.DOCTOR006_CD, " & _
                " MTI_INSPECT.INSPECT007_1, " & _
                " MTI_INSPECT.INSPECT007_2, " & _
                " MTI_INSPECT.INSPECT007_3, " & _
                " MTI_INSPECT.DOCTOR007_CD, " & _
                " MTI_INSPECT.INSPECT008_1, " & _
                " MTI_INSPECT.INSPECT008_2, " & _
                " MTI_INSPECT.INSPECT008_3, " & _
                " MTI_INSPECT.DOCTOR008_CD, " & _
                " MTI_INSPECT.INSPECT009_1, " & _
                " MTI_INSPECT.INSPECT009_2, " & _
                " MTI_INSPECT.INSPECT009_3, " & _
                " MTI_INSPECT.DOCTOR009_CD, " & _
                " MTI_INSPECT.INSPECT010_1, " & _
                " MTI_INSPECT.INSPECT010_2, " & _
                " MTI_INSPECT.INSPECT010_3, " & _
                " MTI_INSPECT.DOCTOR010_CD, " & _
                " MTI_INSPECT.INSPECT011_1, " & _
                " MTI_INSPECT.INSPECT011_2, " & _
                " MTI_INSPECT.INSPECT011_3, " & _
                " MTI_INSPECT.DOCTOR011_CD, " & _
                " MTI_INSPECT.INSPECT012_1, " & _
                " MTI_INSPECT.INSPECT012_2, " & _
                " MTI_INSPECT.INSPECT012_3, " & _
                " MTI_INSPECT.DOCTOR012_CD, " & _
                " MTI_INSPECT.INSPECT013_1, " & _
                " MTI_INSPECT.INSPECT013_2, " & _
                " MTI_INSPECT.INSPECT013_3, " & _
                " MTI_INSPECT.DOCTOR013_CD, " & _
                " MTI_INSPECT.INSPECT014_1, " & _
                " MTI_INSPECT.INSPECT014_2, " & _
                " MTI_INSPECT.INSPECT014_3, " & _
                " MTI_INSPECT.DOCTOR014_CD, " & _
                " MTI_INSPECT.INSPECT015_1, " & _
                " MTI_INSPECT.INSPECT015_2, " & _
                " MTI_INSPECT.INSPECT015_3, " & _
                " MTI_INSPECT.DOCTOR015_CD, " & _
                " MTI_INSPECT.INSPECT016_1, " & _
                " MTI_INSPECT.INSPECT016_2, " & _
                " MTI_INSPECT.INSPECT016_3, " & _
                " MTI_INSPECT.DOCTOR016_CD, " & _
                " MTI_INSPECT.INSPECT017_1, " & _
                " MTI_INSPECT.INSPECT017_2, " & _
                " MTI_INSPECT.INSPECT017_3, " & _
                " MTI_INSPECT.DOCTOR017_CD, " & _
                " MTI_INSPECT.INSPECT018_1, " & _
                " MTI_INSPECT.INSPECT018_2, " & _
                " MTI_INSPECT.INSPECT018_3, " & _
                " MTI_INSPECT.DOCTOR018_CD, " & _
                " MTI_INSPECT.INSPECT019_1, " & _
                " MTI_INSPECT.INSPECT019_2, " & _
                " MTI_INSPECT.INSPECT019_3, " & _
                " MTI_INSPECT.DOCTOR019_CD, " & _
                " MTI_INSPECT.INSPECT020_1, " & _
                " MTI_INSPECT.INSPECT020_2, " & _
                " MTI_INSPECT.INSPECT020_3, " & _
                " MTI_INSPECT.DOCTOR020_CD, " & _
                " MTI_INSPECT.INSPECT021_1, " & _
                " MTI_INSPECT.INSPECT021_2, " & _
                " MTI_INSPECT.INSPECT021_3, " & _
                " MTI_INSPECT.DOCTOR021_CD, " & _
                " MTI_INSPECT.INSPECT022_1, " & _
                " MTI_INSPECT.INSPECT022_2, " & _
                " MTI_INSPECT.INSPECT022_3, " & _
                " MTI_INSPECT.DOCTOR022_CD, " & _
                " MTI_INSPECT.INSPECT023_1, " & _
                " MTI_INSPECT.INSPECT023_2, " & _
                " MTI_INSPECT.INSPECT023_3, " & _
                " MTI_INSPECT.DOCTOR023_CD, " & _
                " MTI_INSPECT.INSPECT024_1, " & _
                " MTI_INSPECT.INSPECT024_2, " & _
                " MTI_INSPECT.INSPECT024_3, " & _
                " MTI_INSPECT.DOCTOR024_CD, " & _
                " MTI_INSPECT.INSPECT025_1, " & _
                " MTI_INSPECT.INSPECT025_2, " & _
                " MTI_INSPECT.INSPECT025_3, " & _
                " MTI_INSPECT.DOCTOR025_CD, " & _
                " MTI_INSPECT.INSPECT026_1, " & _
                " MTI_INSPECT.INSPECT026_2, " & _
                " MTI_INSPECT.INSPECT026_3, " & _
                " MTI_INSPECT.DOCTOR026_CD, " & _
                " MTI_INSPECT.INSPECT027_1, " & _
                " MTI_INSPECT.INSPECT027_2, " & _
                " MTI_INSPECT.INSPECT027_3, " & _
                " MTI_INSPECT.DOCTOR027_CD, " & _
                " MTI_INSPECT.INSPECT028_1, " & _
                " MTI_INSPECT.INSPECT028_2, " & _
                " MTI_INSPECT.INSPECT028_3, " & _
                " MTI_INSPECT.DOCTOR028_CD, " & _
                " MTI_INSPECT.INSPECT029_1, " & _
                " MTI_INSPECT.INSPECT029_2, " & _
                " MTI_INSPECT.INSPECT029_3, " & _
                " MTI_INSPECT.DOCTOR029_CD, " & _
                " MTI_INSPECT.INSPECT030_1, " & _
                " MTI_INSPECT.INSPECT030_2, " & _
                " MTI_INSPECT.INSPECT030_3, " & _
                " MTI_INSPECT.DOCTOR030_CD, " & _
                " MTI_INSPECT.INSPECT031_1, " & _
                " MTI_INSPECT.INSPECT031_2, " & _
                " MTI_INSPECT.INSPECT031_3, " & _
                " MTI_INSPECT.DOCTOR031_CD, " & _
                " MTI_INSPECT.INSPECT032_1, " & _
                " MTI_INSPECT.INSPECT032_2, " & _
                " MTI_INSPECT.INSPECT032_3, " & _
                " MTI_INSPECT.DOCTOR032_CD, " & _
                " MTI_INSPECT.INSPECT033_1, " & _
                " MTI_INSPECT.INSPECT033_2, " & _
                " MTI_INSPECT.INSPECT033_3, " & _
                " MTI_INSPECT.DOCTOR033_CD, " & _
                " MTI_INSPECT.INSPECT034_1, " & _
                " MTI_INSPECT.INSPECT034_2, " & _
                " MTI_INSPECT.INSPECT034_3, " & _
                " MTI_INSPECT.DOCTOR034_CD, " & _
                " MTI_INSPECT.INSPECT035_1, " & _
                " MTI_INSPECT.INSPECT035_2, " & _
                " MTI_INSPECT.INSPECT035_3, " & _
                " MTI_INSPECT.DOCTOR035_CD, " & _
                " MTI_INSPECT.INSPECT036_1, " & _
                " MTI_INSPECT.INSPECT036_2, " & _
                " MTI_INSPECT.INSPECT036_3, " & _
                " MTI_INSPECT.DOCTOR036_CD, " & _
                " MTI_INSPECT.INSPECT037_1, " & _
                " MTI_INSPECT.INSPECT037_2, " & _
                " MTI_INSPECT.INSPECT037_3, " & _
                " MTI_INSPECT.DOCTOR037_CD, " & _
                " MTI_INSPECT.INSPECT038_1, " & _
                " MTI_INSPECT.INSPECT038_2, " & _
                " MTI_INSPECT.INSPECT038_3, " & _
                " MTI_INSPECT.DOCTOR038_CD, " & _
                " MTI_INSPECT.INSPECT039_1, " & _
                " MTI_INSPECT.INSPECT039_2, " & _
                " MTI_INSPECT.INSPECT039_3, " & _
                " MTI_INSPECT.DOCTOR039_CD, " & _
                " MTI_INSPECT.INSPECT040_1, " & _
                " MTI_INSPECT.INSPECT040_2, " & _
                " MTI_INSPECT.INSPECT040_3, " & _
                " MTI_INSPECT.DOCTOR040_CD, " & _
                " MTI_INSPECT.AUDITOR_CD, " & _
                " MTI_INSPECT.FINISHING_FLG, " & _
                " MTI_INSPECT.INSPECT_FINISHING_DT, " & _
                " MTI_INSPECT.LASTUPDUSER_CD, " & _
                " MTI_INSPECT.LASTUPD_DT "

    ''' <summary>
    ''' Chapter test on all three key columns, the same as MTI_WARD.
    ''' </summary>
    Private Const sqlSel_MTI_PATH_DATA_CNT_PART As String = _
                vbTab & vbTab & "COUNT(MTI_PATH.PATIENT_NO) AS DATACOUNT "

    ''' <summary>
    ''' 18 columns with PATH_SERIAL_NO below the chapter key. The DELETE joins back on the triple,
    ''' so every clinical-path row under an orphaned chapter goes together. Written out again inline
    ''' in sqlSel_MTI_PATH_DATA_ALL.
    ''' </summary>
    Private Const sqlSel_MTI_PATH_DATA_ALL_PART As String = _
                " MTI_PATH.PATIENT_NO, " & _
                " MTI_PATH.HSP_HISTORY_NO, " & _
                " MTI_PATH.CH_NO, " & _
                " MTI_PATH.PATH_SERIAL_NO, " & _
                " MTI_PATH.PATH_CD, " & _
                " MTI_PATH.START_DT, " & _
                " MTI_PATH.END_DT, " & _
                " MTI_PATH.DOCTOR_CD, " & _
                " MTI_PATH.VARIANCE_DAY, " & _
                " MTI_PATH.CHK_CD, " & _
                " MTI_PATH.TYPE_CD, " & _
                " MTI_PATH.REASON1_CD, " & _
                " MTI_PATH.REASON2_CD, " & _
                " MTI_PATH.REASON3_CD, " & _
                " MTI_PATH.REASON4_CD, " & _
                " MTI_PATH.REMARKS, " & _
                " MTI_PATH.LASTUPDUSER_CD, " & _
                " MTI_PATH.LASTUPD_DT "

    ' 入院患者詳細SELECT文 データ件数取得用 (MTI_HSP)
    Public Const sqlSel_MTI_HSP_DATA_CNT As String = _
                " SELECT " & _
                " COUNT(*) AS DATACOUNT " & _
                " FROM " & _
                vbTab & vbTab & "(SELECT DISTINCT " & _
                vbTab & vbTab & vbTab & "MTI_HSP.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & "MTI_HSP.HSP_HISTORY_NO " & _
                vbTab & vbTab & " FROM " & _
                "     " & vbTab & "(SELECT " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_HSP.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_HSP.HSP_HISTORY_NO " & _
                "      " & vbTab & " FROM " & _
                "         " & vbTab & "MTI_HSP " & _
                "             " & vbTab & "LEFT JOIN " & _
                "                 " & vbTab & "XTI_BASICINFO " & _
                "             " & vbTab & "ON " & _
                "                 " & vbTab & "MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                "      " & vbTab & " WHERE " & _
                "         " & vbTab & "XTI_BASICINFO.PATIENT_NO IS NULL " & _
                "      " & vbTab & " UNION ALL " & _
                "      " & vbTab & " SELECT " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_HSP.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_HSP.HSP_HISTORY_NO " & _
                "      " & vbTab & " FROM " & _
                "         " & vbTab & "MTI_HSP " & _
                "             " & vbTab & "LEFT JOIN " & _
                "                 " & vbTab & "MTI_CH " & _
                "             " & vbTab & "ON " & _
                "                 " & vbTab & "MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                "                 " & vbTab & "AND " & _
                "                 " & vbTab & "MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                "      " & vbTab & " WHERE " & _
                "         " & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                "         " & vbTab & "AND " & _
                "         " & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                "      " & vbTab & " ) AS MTI_HSP " & _
                vbTab & vbTab & ") AS MTI_HSP "

    ' 入院患者詳細SELECT文 データ取得用 (MTI_HSP)
    Public Const sqlSel_MTI_HSP_DATA_ALL As String = _
                " SELECT " & _
                " DISTINCT " & _
                " MTI_HSP.PATIENT_NO, " & _
                " MTI_HSP.HSP_HISTORY_NO, " & _
                " MTI_HSP.BYOREKI_NO, " & _
                " MTI_HSP.DEPT_CD, " & _
                " MTI_HSP.WARD_CD, " & _
                " MTI_HSP.DOCTOR_CD, " & _
                " MTI_HSP.HSP_CNL_CD, " & _
                " MTI_HSP.READMISSION_FLG, " & _
                " MTI_HSP.HSP_AIM_CD, " & _
                " MTI_HSP.HSP_FORM_CD, " & _
                " MTI_HSP.HSP_DT, " & _
                " MTI_HSP.HSP_TIME, " & _
                " MTI_HSP.HSP_AGE, " & _
                " MTI_HSP.HSP_MONTH_AGE, " & _
                " MTI_HSP.HSP_DAY_AGE, " & _
                " MTI_HSP.OUT_HSP_DT, " & _
                " MTI_HSP.OUT_HSP_TIME, " & _
                " MTI_HSP.OUT_HSP_AGE, " & _
                " MTI_HSP.OUT_HSP_MONTH_AGE, " & _
                " MTI_HSP.OUT_HSP_DAY_AGE, " & _
                " MTI_HSP.OUT_HSP_CNL_CD, " & _
                " MTI_HSP.OUT_HSP_OUTCOME_CD, " & _
                " MTI_HSP.HSP_DAYS, " & _
                " MTI_HSP.CHANGE_DEPT_CHK, " & _
                " MTI_HSP.HOLD_DEPT_CHK, " & _
                " MTI_HSP.TAKE_AMBULANCE_CHK, " & _
                " MTI_HSP.PLAN_EMERGENCY_CD, " & _
                " MTI_HSP.CLINICAL_TRIAL_CHK, " & _
                " MTI_HSP.LAST_SELF_OTHER_HSP_DIV, " & _
                " MTI_HSP.LAST_OUT_HSP_DT, " & _
                " MTI_HSP.DPC_NO, " & _
                " MTI_HSP.TOTAL_MED_COST, " & _
                " MTI_HSP.MED_COST_COUNT, " & _
                " MTI_HSP.EXCLUDE_STATISTICS_FLG, " & _
                " MTI_HSP.SAME_DISEASE_LAST_HSP_DT, " & _
                " MTI_HSP.REMARKS, " & _
                " MTI_HSP.HSP_INFECTION_CHK, " & _
                " MTI_HSP.HSP_FREEITEM1, " & _
                " MTI_HSP.HSP_FREEITEM2, " & _
                " MTI_HSP.HSP_FREEITEM3, " & _
                " MTI_HSP.HSP_FREEITEM4, " & _
                " MTI_HSP.HSP_FREEITEM5, " & _
                " MTI_HSP.HSP_FREEITEM6, " & _
                " MTI_HSP.DISEASE_READMISSION_FLG, " & _
                " MTI_HSP.STATURE, " & _
                " MTI_HSP.WEIGHT, " & _
                " MTI_HSP.TIME_OUT_FLG, " & _
                " MTI_HSP.DATA_CAPTURE_DT, " & _
                " MTI_HSP.NEW_REG_DT, " & _
                " MTI_HSP.LASTUPDUSER_CD, " & _
                " MTI_HSP.LASTUPD_DT " & _
                " FROM " & _
                vbTab & vbTab & "MTI_HSP " & _
                vbTab & vbTab & vbTab & "INNER JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "(SELECT DISTINCT " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_HSP.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_HSP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & " FROM " & _
                "     " & vbTab & vbTab & vbTab & "(SELECT " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_HSP.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_HSP.HSP_HISTORY_NO " & _
                "      " & vbTab & vbTab & vbTab & " FROM " & _
                "         " & vbTab & vbTab & vbTab & "MTI_HSP " & _
                "             " & vbTab & vbTab & vbTab & "LEFT JOIN " & _
                "                 " & vbTab & vbTab & vbTab & "XTI_BASICINFO " & _
                "             " & vbTab & vbTab & vbTab & "ON " & _
                "                 " & vbTab & vbTab & vbTab & "MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                "      " & vbTab & vbTab & vbTab & " WHERE " & _
                "         " & vbTab & vbTab & vbTab & "XTI_BASICINFO.PATIENT_NO IS NULL " & _
                "      " & vbTab & vbTab & vbTab & " UNION ALL " & _
                "      " & vbTab & vbTab & vbTab & " SELECT " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_HSP.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_HSP.HSP_HISTORY_NO " & _
                "      " & vbTab & vbTab & vbTab & " FROM " & _
                "         " & vbTab & vbTab & vbTab & "MTI_HSP " & _
                "             " & vbTab & vbTab & vbTab & "LEFT JOIN " & _
                "                 " & vbTab & vbTab & vbTab & "MTI_CH " & _
                "             " & vbTab & vbTab & vbTab & "ON " & _
                "                 " & vbTab & vbTab & vbTab & "MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                "                 " & vbTab & vbTab & vbTab & "AND " & _
                "                 " & vbTab & vbTab & vbTab & "MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                "      " & vbTab & vbTab & vbTab & " WHERE " & _
                "         " & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                "         " & vbTab & vbTab & vbTab & "AND " & _
                "         " & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                "      " & vbTab & vbTab & vbTab & " ) AS MTI_HSP " & _
                vbTab & vbTab & vbTab & vbTab & ") AS HSPTMP " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_HSP.PATIENT_NO = HSPTMP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_HSP.HSP_HISTORY_NO = HSPTMP.HSP_HISTORY_NO "

    ' 章詳細SELECT文 データ件数取得用 (MTI_CH)
    Public Const sqlSel_MTI_CH_DATA_CNT As String = _
                " SELECT " & _
                "     COUNT(MTI_CH.PATIENT_NO) AS DATACOUNT " & _
                " FROM " & _
                "     MTI_CH " & _
                "         LEFT JOIN " & _
                "             MTI_HSP " & _
                "         ON " & _
                "             MTI_CH.PATIENT_NO       = MTI_HSP.PATIENT_NO " & _
                "             AND " & _
                "             MTI_CH.HSP_HISTORY_NO   = MTI_HSP.HSP_HISTORY_NO " & _
                " WHERE " & _
                "     MTI_HSP.PATIENT_NO IS NULL " & _
                " AND " & _
                "     MTI_HSP.HSP_HISTORY_NO IS NULL "

    ' 章詳細SELECT文 データ取得用 (MTI_CH)
    Public Const sqlSel_MTI_CH_DATA_ALL As String = _
                " SELECT " & _
                " MTI_CH.PATIENT_NO, " & _
                " MTI_CH.HSP_HISTORY_NO, " & _
                " MTI_CH.CH_NO, " & _
                " MTI_CH.BYOREKI_NO, " & _
                " MTI_CH.DEPT_CD, " & _
                " MTI_CH.WARD_CD, " & _
                " MTI_CH.DOCTOR_CD, " & _
                " MTI_CH.HSP_FLG, " & _
                " MTI_CH.OUT_HSP_FLG, " & _
                " MTI_CH.MAIN_DPM_FLG, " & _
                " MTI_CH.ZIP_CD, " & _
                " MTI_CH.AREA_CD, " & _
                " MTI_CH.ADDRESS_NM, " & _
                " MTI_CH.TELNUMBER, " & _
                " MTI_CH.READMISSION_FLG, " & _
                " MTI_CH.HSP_AIM_CD, " & _
                " MTI_CH.HSP_FORM_CD, " & _
                " MTI_CH.INTRODUCED_CD, " & _
                " MTI_CH.INTRODUCED_NM, " & _
                " MTI_CH.INTRODUCED_DOCTOR_NM, " & _
                " MTI_CH.INTRODUCED_REMARKS, " & _
                " MTI_CH.REFERENCE_CD, " & _
                " MTI_CH.REFERENCE_NM, " & _
                " MTI_CH.REFERENCE_DOCTOR_NM, " & _
                " MTI_CH.REFERENCE_REMARKS, " & _
                " MTI_CH.START_CNL_CD, " & _
                " MTI_CH.START_DT, " & _
                " MTI_CH.START_TIME, " & _
                " MTI_CH.START_AGE, " & _
                " MTI_CH.START_MONTH_AGE, " & _
                " MTI_CH.START_DAY_AGE, " & _
                " MTI_CH.END_DT, " & _
                " MTI_CH.END_TIME, " & _
                " MTI_CH.END_AGE, " & _
                " MTI_CH.END_MONTH_AGE, " & _
                " MTI_CH.END_DAY_AGE, " & _
                " MTI_CH.HSP_DAYS, " & _
                " MTI_CH.END_CNL_CD, " & _
                " MTI_CH.END_OUTCOME_CD, " & _
                " MTI_CH.STATURE, " & _
                " MTI_CH.WEIGHT, " & _
                " MTI_CH.INSURANCE_CD1, " & _
                " MTI_CH.INSURANCE_CD2, " & _
                " MTI_CH.INSURANCE_CD3, " & _
                " MTI_CH.CURRENT_JOB_CD, " & _
                " MTI_CH.FIRST_DIAGNOSIS_DT, " & _
                " MTI_CH.OTHER_DEPT_CHK, " & _
                " MTI_CH.BLOOD_TRAN_CHK, " & _
                " MTI_CH.OPE_CHK, " & _
                " MTI_CH.DPC_CD, " & _
                " MTI_CH.TOTAL_MED_COST, " & _
                " MTI_CH.INFECTION1, " & _
                " MTI_CH.INFECTION2, " & _
                " MTI_CH.INFECTION3, " & _
                " MTI_CH.INFECTION4, " & _
                " MTI_CH.INFECTION5, " & _
                " MTI_CH.INFECTION6, " & _
                " MTI_CH.OTHER_INFECTION, " & _
                " MTI_CH.ALLERGY1, " & _
                " MTI_CH.ALLERGY2, " & _
                " MTI_CH.ALLERGY3, " & _
                " MTI_CH.ALLERGY4, " & _
                " MTI_CH.ALLERGY5, " & _
                " MTI_CH.ALLERGY6, " & _
                " MTI_CH.OTHER_ALLERGY, " & _
                " MTI_CH.LAST_OUT_HSP_DT, " & _
                " MTI_CH.LAST_SELF_OTHER_HSP_DIV, " & _
                " MTI_CH.COMMENT, " & _
                " MTI_CH.EXCLUDE_STATISTICS_FLG, " & _
                " MTI_CH.REG_STATUS_CD, " & _
                " MTI_CH.REG_FINISHED_DT, " & _
                " MTI_CH.REG_PERSON_CD, " & _
                " MTI_CH.DISEASE_COUNT, " & _
                " MTI_CH.OPE_COUNT, " & _
                " MTI_CH.CARE_COUNT, " & _
                " MTI_CH.TEST_COUNT, " & _
                " MTI_CH.ASST_ITM1_COUNT, " & _
                " MTI_CH.ASST_ITM2_COUNT, " & _
                " MTI_CH.CB_COUNT, " & _
                " MTI_CH.EMERGENCY_COUNT, " & _
                " MTI_CH.OTHER_DEPT_COUNT, " & _
                " MTI_CH.MED_COST_COUNT, " & _
                " MTI_CH.HOUSEHOLDER_NM, " & _
                " MTI_CH.RELATION_CD, " & _
                " MTI_CH.TAKE_AMBULANCE_CHK, " & _
                " MTI_CH.PLAN_EMERGENCY_CD, " & _
                " MTI_CH.CLINICAL_TRIAL_CHK, " & _
                " MTI_CH.CNR_REG_COUNT, " & _
                " MTI_CH.CNR_REG_EXPECTED_COUNT, " & _
                " MTI_CH.SAME_DISEASE_LAST_HSP_DT, " & _
                " MTI_CH.REMARKS, " & _
                " MTI_CH.HSP_INFECTION_CHK, " & _
                " MTI_CH.DISEASE_READMISSION_FLG, " & _
                " MTI_CH.PATH_COUNT, " & _
                " MTI_CH.PAST_JOB_CD, " & _
                " MTI_CH.LIVE_TOGETHER_STATE_CD, " & _
                " MTI_CH.INTRODUCTION_CHK, " & _
                " MTI_CH.TIME_OUT_FLG, " & _
                " MTI_CH.DATA_CAPTURE_DT, " & _
                " MTI_CH.NEW_REG_DT, " & _
                " MTI_CH.LASTUPDUSER_CD, " & _
                " MTI_CH.LASTUPD_DT " & _
                " FROM " & _
                "     MTI_CH " & _
                "         LEFT JOIN " & _
                "             MTI_HSP " & _
                "         ON " & _
                "             MTI_CH.PATIENT_NO       = MTI_HSP.PATIENT_NO " & _
                "             AND " & _
                "             MTI_CH.HSP_HISTORY_NO   = MTI_HSP.HSP_HISTORY_NO " & _
                " WHERE " & _
                "     MTI_HSP.PATIENT_NO IS NULL " & _
                " AND " & _
                "     MTI_HSP.HSP_HISTORY_NO IS NULL "

    ' 病棟詳細SELECT文 データ件数取得用 (MTI_WARD)
    Public Const sqlSel_MTI_WARD_DATA_CNT As String = _
                " SELECT " & _
                vbTab & vbTab & "COUNT(MTI_WARD.PATIENT_NO) AS DATACOUNT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_WARD " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_WARD.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_WARD.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_WARD.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "

    ' 病棟詳細SELECT文 データ取得用 (MTI_WARD)
    Public Const sqlSel_MTI_WARD_DATA_ALL As String = _
                " SELECT " & _
                " MTI_WARD.PATIENT_NO, " & _
                " MTI_WARD.HSP_HISTORY_NO, " & _
                " MTI_WARD.CH_NO, " & _
                " MTI_WARD.WARD_SERIAL_NO, " & _
                " MTI_WARD.MAIN_WARD_FLG, " & _
                " MTI_WARD.WARD_CD, " & _
                " MTI_WARD.WARD_START_DT, " & _
                " MTI_WARD.WARD_END_DT, " & _
                " MTI_WARD.WARD_DAYS, " & _
                " MTI_WARD.LASTUPDUSER_CD, " & _
                " MTI_WARD.LASTUPD_DT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_WARD " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_WARD.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_WARD.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_WARD.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "

    ' 医師詳細SELECT文 データ件数取得用 (MTI_DOCTOR)
    Public Const sqlSel_MTI_DOCTOR_DATA_CNT As String = _
                " SELECT " & _
                vbTab & vbTab & "COUNT(MTI_DOCTOR.PATIENT_NO) AS DATACOUNT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_DOCTOR " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_DOCTOR.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_DOCTOR.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_DOCTOR.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "

    ' 医師詳細SELECT文 データ取得用 (MTI_DOCTOR)
    Public Const sqlSel_MTI_DOCTOR_DATA_ALL As String = _
                " SELECT " & _
                " MTI_DOCTOR.PATIENT_NO, " & _
                " MTI_DOCTOR.HSP_HISTORY_NO, " & _
                " MTI_DOCTOR.CH_NO, " & _
                " MTI_DOCTOR.DOCTOR_SERIAL_NO, " & _
                " MTI_DOCTOR.MAIN_DOCTOR_FLG, " & _
                " MTI_DOCTOR.DOCTOR_DIV, " & _
                " MTI_DOCTOR.DOCTOR_CD, " & _
                " MTI_DOCTOR.ATTEND_START_DT, " & _
                " MTI_DOCTOR.ATTEND_END_DT, " & _
                " MTI_DOCTOR.LASTUPDUSER_CD, " & _
                " MTI_DOCTOR.LASTUPD_DT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_DOCTOR " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_DOCTOR.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_DOCTOR.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_DOCTOR.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "

    ' 医療費詳細SELECT文 データ件数取得用 (MTI_MED_COST)
    Public Const sqlSel_MTI_MED_COST_DATA_CNT As String = _
                " SELECT " & _
                vbTab & vbTab & "COUNT(MTI_MED_COST.PATIENT_NO) AS DATACOUNT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_MED_COST " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_HSP " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_MED_COST.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_MED_COST.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_HSP.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_HSP.HSP_HISTORY_NO IS NULL "

    ' 医療費詳細SELECT文 データ取得用 (MTI_MED_COST)
    Public Const sqlSel_MTI_MED_COST_DATA_ALL As String = _
                " SELECT " & _
                " MTI_MED_COST.PATIENT_NO, " & _
                " MTI_MED_COST.HSP_HISTORY_NO, " & _
                " MTI_MED_COST.CH_NO, " & _
                " MTI_MED_COST.MED_COST01, " & _
                " MTI_MED_COST.MED_COST02, " & _
                " MTI_MED_COST.MED_COST03, " & _
                " MTI_MED_COST.MED_COST04, " & _
                " MTI_MED_COST.MED_COST05, " & _
                " MTI_MED_COST.MED_COST06, " & _
                " MTI_MED_COST.MED_COST07, " & _
                " MTI_MED_COST.MED_COST08, " & _
                " MTI_MED_COST.MED_COST09, " & _
                " MTI_MED_COST.MED_COST10, " & _
                " MTI_MED_COST.MED_COST11, " & _
                " MTI_MED_COST.MED_COST12, " & _
                " MTI_MED_COST.MED_COST13, " & _
                " MTI_MED_COST.MED_COST14, " & _
                " MTI_MED_COST.MED_COST15, " & _
                " MTI_MED_COST.MED_COST16, " & _
                " MTI_MED_COST.MED_COST17, " & _
                " MTI_MED_COST.MED_COST18, " & _
                " MTI_MED_COST.MED_COST19, " & _
                " MTI_MED_COST.MED_COST20, " & _
                " MTI_MED_COST.MED_COST21, " & _
                " MTI_MED_COST.MED_COST22, " & _
                " MTI_MED_COST.MED_COST23, " & _
                " MTI_MED_COST.MED_COST24, " & _
                " MTI_MED_COST.MED_COST25, " & _
                " MTI_MED_COST.MED_COST26, " & _
                " MTI_MED_COST.MED_COST27, " & _
                " MTI_MED_COST.MED_COST28, " & _
                " MTI_MED_COST.MED_COST29, " & _
                " MTI_MED_COST.MED_COST30, " & _
                " MTI_MED_COST.MED_COST31, " & _
                " MTI_MED_COST.MED_COST32, " & _
                " MTI_MED_COST.MED_COST33, " & _
                " MTI_MED_COST.MED_COST34, " & _
                " MTI_MED_COST.MED_COST35, " & _
                " MTI_MED_COST.MED_COST36, " & _
                " MTI_MED_COST.MED_COST37, " & _
                " MTI_MED_COST.MED_COST38, " & _
                " MTI_MED_COST.MED_COST39, " & _
                " MTI_MED_COST.MED_COST40, " & _
                " MTI_MED_COST.MED_COST41, " & _
                " MTI_MED_COST.MED_COST42, " & _
                " MTI_MED_COST.MED_COST43, " & _
                " MTI_MED_COST.MED_COST44, " & _
                " MTI_MED_COST.MED_COST45, " & _
                " MTI_MED_COST.DATA_CAPTURE_DT, " & _
                " MTI_MED_COST.NEW_REG_DT, " & _
                " MTI_MED_COST.LASTUPDUSER_CD, " & _
                " MTI_MED_COST.LASTUPD_DT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_MED_COST " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_HSP " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_MED_COST.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_MED_COST.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_HSP.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_HSP.HSP_HISTORY_NO IS NULL "

    ' 部門詳細SELECT文 データ件数取得用 (MTI_OTHER_DEPT)
    Public Const sqlSel_MTI_OTHER_DEPT_DATA_CNT As String = _
                " SELECT " & _
                vbTab & vbTab & "COUNT(MTI_OTHER_DEPT.PATIENT_NO) AS DATACOUNT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_OTHER_DEPT " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OTHER_DEPT.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OTHER_DEPT.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OTHER_DEPT.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "

    ' 部門詳細SELECT文 データ取得用 (MTI_OTHER_DEPT)
    Public Const sqlSel_MTI_OTHER_DEPT_DATA_ALL As String = _
                " SELECT " & _
                " MTI_OTHER_DEPT.PATIENT_NO, " & _
                " MTI_OTHER_DEPT.HSP_HISTORY_NO, " & _
                " MTI_OTHER_DEPT.CH_NO, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT01, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT02, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT03, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT04, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT05, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT06, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT07, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT08, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT09, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT10, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT11, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT12, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT13, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT14, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT15, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT16, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT17, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT18, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT19, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT20, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT21, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT22, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT23, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT24, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT25, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT26, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT27, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT28, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT29, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT30, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT31, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT32, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT33, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT34, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT35, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT36, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT37, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT38, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT39, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT40, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT41, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT42, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT43, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT44, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT45, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT46, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT47, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT48, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT49, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT50, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT51, " & _
                " MTI_OTHER_DEPT.OTHER_DEPT52, " & _
                " MTI_OTHER_DEPT.LASTUPDUSER_CD, " & _
                " MTI_OTHER_DEPT.LASTUPD_DT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_OTHER_DEPT " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OTHER_DEPT.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OTHER_DEPT.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OTHER_DEPT.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "

    ' 死亡詳細SELECT文 データ件数取得用 (MTI_DEATH)
    Public Const sqlSel_MTI_DEATH_DATA_CNT As String = _
                " SELECT " & _
                vbTab & vbTab & "COUNT(MTI_DEATH.PATIENT_NO) AS DATACOUNT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_DEATH " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "XTI_BASICINFO " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_DEATH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "XTI_BASICINFO.PATIENT_NO IS NULL "

    ' 死亡詳細SELECT文 データ取得用 (MTI_DEATH)
    Public Const sqlSel_MTI_DEATH_DATA_ALL As String = _
                " SELECT " & _
                " MTI_DEATH.PATIENT_NO, " & _
                " MTI_DEATH.DEATH_DT, " & _
                " MTI_DEATH.DEATH_TIME, " & _
                " MTI_DEATH.DEATH_AGE, " & _
                " MTI_DEATH.DEATH_MONTH_AGE, " & _
                " MTI_DEATH.DEATH_DAY_AGE, " & _
                " MTI_DEATH.AUTOPSY_CHK, " & _
                " MTI_DEATH.AUTOPSY_NO, " & _
                " MTI_DEATH.DEATH_DIV, " & _
                " MTI_DEATH.AFTER_OPE_DEATH_DIV, " & _
                " MTI_DEATH.DEATH_LCT_CD, " & _
                " MTI_DEATH.DEATH_LCT, " & _
                " MTI_DEATH.DEATH_DISEASE1_CD, " & _
                " MTI_DEATH.DEATH_DISEASE1, " & _
                " MTI_DEATH.DEATH_DISEASE2_CD, " & _
                " MTI_DEATH.DEATH_DISEASE2, " & _
                " MTI_DEATH.DEATH_REMARKS, " & _
                " MTI_DEATH.LASTUPDUSER_CD, " & _
                " MTI_DEATH.LASTUPD_DT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_DEATH " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "XTI_BASICINFO " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_DEATH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "XTI_BASICINFO.PATIENT_NO IS NULL "

    ' 主要傷病詳細SELECT文 データ件数取得用 (MTI_DISEASE)
    Public Const sqlSel_MTI_DISEASE_DATA_CNT As String = _
                " SELECT " & _
                vbTab & vbTab & "COUNT(MTI_DISEASE.PATIENT_NO) AS DATACOUNT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_DISEASE " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_DISEASE.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_DISEASE.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_DISEASE.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "

    ' 主要傷病詳細SELECT文 データ取得用 (MTI_DISEASE)
    Public Const sqlSel_MTI_DISEASE_DATA_ALL As String = _
                " SELECT " & _
                " MTI_DISEASE.PATIENT_NO, " & _
                " MTI_DISEASE.HSP_HISTORY_NO, " & _
                " MTI_DISEASE.CH_NO, " & _
                " MTI_DISEASE.DISEASE_SERIAL_NO, " & _
                " MTI_DISEASE.HSP_CHANCE_DISEASE_FLG, " & _
                " MTI_DISEASE.DISEASE_MED_RES_FLG1, " & _
                " MTI_DISEASE.DISEASE_MED_RES_FLG2, " & _
                " MTI_DISEASE.DEATH_DISEASE_FLG, " & _
                " MTI_DISEASE.DISEASE_DIV, " & _
                " MTI_DISEASE.DISEASE, " & _
                " MTI_DISEASE.DIAGNOSIS_DT, " & _
                " MTI_DISEASE.ONSET_DT, " & _
                " MTI_DISEASE.END_DT, " & _
                " MTI_DISEASE.ICD10_CD, " & _
                " MTI_DISEASE.DISEASE_OUTCOME_CD, " & _
                " MTI_DISEASE.PLURAL_GRP_CD, " & _
                " MTI_DISEASE.REMARKS1, " & _
                " MTI_DISEASE.REMARKS2, " & _
                " MTI_DISEASE.HSP_DISEASE_CD, " & _
                " MTI_DISEASE.ICD9_CD, " & _
                " MTI_DISEASE.CAUSE_GRP_CD, " & _
                " MTI_DISEASE.DEATH_CAUSE_FLG, " & _
                " MTI_DISEASE.SPECIMEN_NO, " & _
                " MTI_DISEASE.ICDO_FORM_CD, " & _
                " MTI_DISEASE.ICDO_FORM_6DIGS_CD, " & _
                " MTI_DISEASE.L_GRP_CD, " & _
                " MTI_DISEASE.M_GRP_CD, " & _
                " MTI_DISEASE.S_GRP_CD, " & _
                " MTI_DISEASE.GRP300_CD, " & _
                " MTI_DISEASE.A_GRP_CD, " & _
                " MTI_DISEASE.B_GRP_CD, " & _
                " MTI_DISEASE.C_GRP_CD, " & _
                " MTI_DISEASE.DEATH_GRP_CD, " & _
                " MTI_DISEASE.CAUSE_L_GRP_CD, " & _
                " MTI_DISEASE.CAUSE_DEATH_GRP_CD, " & _
                " MTI_DISEASE.CAUSE_4GRP_PTN, " & _
                " MTI_DISEASE.CAUSE_4DIGS_CD, " & _
                " MTI_DISEASE.ICD9_L_GRP_CD, " & _
                " MTI_DISEASE.ICD9_M_GRP_CD, " & _
                " MTI_DISEASE.ICD9_ASST_GRP1_CD, " & _
                " MTI_DISEASE.ICD9_ASST_GRP2_CD, " & _
                " MTI_DISEASE.ICD9_ASST_GRP3_CD, " & _
                " MTI_DISEASE.DISEASE_MNG_DIV, " & _
                " MTI_DISEASE.DISEASE_MNG_NO, " & _
                " MTI_DISEASE.HSP_DISEASE_FLG, " & _
                " MTI_DISEASE.AFTER_HSP_DISEASE_FLG, " & _
                " MTI_DISEASE.CNR_REG_STATUS_CD, " & _
                " MTI_DISEASE.CNR_REG_EXTRACT_DT, " & _
                " MTI_DISEASE.ICDO_MNG_DIV, " & _
                " MTI_DISEASE.ICDO_MNG_NO, " & _
                " MTI_DISEASE.ICDO_FORM_NM, " & _
                " MTI_DISEASE.DIRECT_DEATH_DISEASE_FLG, " & _
                " MTI_DISEASE.DIRECT_DEATH_CAUSE_FLG_V3, " & _
                " MTI_DISEASE.CAUSE_GRP_NM, " & _
                " MTI_DISEASE.CAUSE_4GRP_NM, " & _
                " MTI_DISEASE.DATA_CAPTURE_DT, " & _
                " MTI_DISEASE.NEW_REG_DT, " & _
                " MTI_DISEASE.LASTUPDUSER_CD, " & _
                " MTI_DISEASE.LASTUPD_DT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_DISEASE " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_DISEASE.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_DISEASE.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_DISEASE.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "

    ' 手術詳細SELECT文 データ件数取得用 (MTI_OPE)
    Public Const sqlSel_MTI_OPE_DATA_CNT As String = _
                " SELECT " & _
                vbTab & vbTab & "COUNT(MTI_OPE.PATIENT_NO) AS DATACOUNT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_OPE " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "

    ' 手術詳細SELECT文 データ取得用 (MTI_OPE)
    Public Const sqlSel_MTI_OPE_DATA_ALL As String = _
                " SELECT " & _
                " MTI_OPE.PATIENT_NO, " & _
                " MTI_OPE.HSP_HISTORY_NO, " & _
                " MTI_OPE.CH_NO, " & _
                " MTI_OPE.OPE_SERIAL_NO, " & _
                " MTI_OPE.OPE_DIV, " & _
                " MTI_OPE.OPE_NM, " & _
                " MTI_OPE.OPE_DT, " & _
                " MTI_OPE.OPE_TIME, " & _
                " MTI_OPE.OPE_REQUIRED_TIME, " & _
                " MTI_OPE.OPE_AGE, " & _
                " MTI_OPE.OPE_MONTH_AGE, " & _
                " MTI_OPE.OPE_DAY_AGE, " & _
                " MTI_OPE.ANESTHESIA_DIV1, " & _
                " MTI_OPE.ANESTHESIA_TIME, " & _
                " MTI_OPE.ANESTHESIA_DIV2, " & _
                " MTI_OPE.ASST_DIV1, " & _
                " MTI_OPE.ASST_DIV2, " & _
                " MTI_OPE.REMARKS1, " & _
                " MTI_OPE.REMARKS2, " & _
                " MTI_OPE.SPT_DISEASE_SERIAL_NO, " & _
                " MTI_OPE.ICD9CM_CD, " & _
                " MTI_OPE.L_GRP_CD, " & _
                " MTI_OPE.M_GRP_CD, " & _
                " MTI_OPE.DIGS3_GRP_CD, " & _
                " MTI_OPE.MNG_DIV, " & _
                " MTI_OPE.MNG_NO, " & _
                " MTI_OPE.OPE_COUNT_CD, " & _
                " MTI_OPE.OPE_PART_CD, " & _
                " MTI_OPE.END_DT, " & _
                " MTI_OPE.END_TIME, " & _
                " MTI_OPE.SPT_DISEASE_NM, " & _
                " MTI_OPE.SPT_DISEASE_ICD10_CD, " & _
                " MTI_OPE.SPT_DISEASE_OUTCOME_CD, " & _
                " MTI_OPE.SPT_DISEASE_MNG_DIV1, " & _
                " MTI_OPE.SPT_DISEASE_MNG_NO, " & _
                " MTI_OPE.SCORE_CD, " & _
                " MTI_OPE.AFTER_OPE_DAYS, " & _
                " MTI_OPE.AFTER_OPE_CMPC_CHK, " & _
                " MTI_OPE.HSP_OPE_CD, " & _
                " MTI_OPE.PRE_OPE_DAYS, " & _
                " MTI_OPE.PLAN_EMERGENCY_CD, " & _
                " MTI_OPE.ASA_PS_GRP_CD, " & _
                " MTI_OPE.TIME_OUT_FLG, " & _
                " MTI_OPE.BLEEDING_VOLUME, " & _
                " MTI_OPE.BLOOD_TRAN_VOLUME, " & _
                " MTI_OPE.DATA_CAPTURE_DT, " & _
                " MTI_OPE.NEW_REG_DT, " & _
                " MTI_OPE.LASTUPDUSER_CD, " & _
                " MTI_OPE.LASTUPD_DT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_OPE " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "

    ' 手術1医師情報詳細SELECT文 データ件数取得用 (MTI_OPE_DOCTOR)
    Public Const sqlSel_MTI_OPE_DOCTOR_DATA_CNT As String = _
                " SELECT " & _
                vbTab & vbTab & "COUNT(MTI_OPE_DOCTOR.PATIENT_NO) AS DATACOUNT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_OPE_DOCTOR " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE_DOCTOR.PATIENT_NO = MTI_OPE.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE_DOCTOR.HSP_HISTORY_NO = MTI_OPE.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE_DOCTOR.CH_NO = MTI_OPE.CH_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE_DOCTOR.OPE_SERIAL_NO = MTI_OPE.OPE_SERIAL_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_OPE.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_OPE.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_OPE.CH_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_OPE.OPE_SERIAL_NO IS NULL "

    ' 手術1医師情報詳細SELECT文 データ取得用 (MTI_OPE_DOCTOR)
    Public Const sqlSel_MTI_OPE_DOCTOR_DATA_ALL As String = _
                " SELECT " & _
                " MTI_OPE_DOCTOR.PATIENT_NO, " & _
                " MTI_OPE_DOCTOR.HSP_HISTORY_NO, " & _
                " MTI_OPE_DOCTOR.CH_NO, " & _
                " MTI_OPE_DOCTOR.OPE_SERIAL_NO, " & _
                " MTI_OPE_DOCTOR.OPE_DOCTOR_SERIAL_NO, " & _
                " MTI_OPE_DOCTOR.OPE_DOCTOR_DIV, " & _
                " MTI_OPE_DOCTOR.DOCTOR_CD, " & _
                " MTI_OPE_DOCTOR.LASTUPDUSER_CD, " & _
                " MTI_OPE_DOCTOR.LASTUPD_DT" & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_OPE_DOCTOR " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE_DOCTOR.PATIENT_NO = MTI_OPE.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE_DOCTOR.HSP_HISTORY_NO = MTI_OPE.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE_DOCTOR.CH_NO = MTI_OPE.CH_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE_DOCTOR.OPE_SERIAL_NO = MTI_OPE.OPE_SERIAL_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_OPE.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_OPE.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_OPE.CH_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_OPE.OPE_SERIAL_NO IS NULL "

    ' 検査詳細SELECT文 データ件数取得用 (MTI_TEST)
    Public Const sqlSel_MTI_TEST_DATA_CNT As String = _
                " SELECT " & _
                vbTab & vbTab & "COUNT(MTI_TEST.PATIENT_NO) AS DATACOUNT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_TEST " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_TEST.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_TEST.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_TEST.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "

    ' 検査詳細SELECT文 データ取得用 (MTI_TEST)
    Public Const sqlSel_MTI_TEST_DATA_ALL As String = _
                " SELECT " & _
                " MTI_TEST.PATIENT_NO, " & _
                " MTI_TEST.HSP_HISTORY_NO, " & _
                " MTI_TEST.CH_NO, " & _
                " MTI_TEST.TEST_SERIAL_NO, " & _
                " MTI_TEST.TEST_DIV, " & _
                " MTI_TEST.TEST_NM, " & _
                " MTI_TEST.TEST_DT, " & _
                " MTI_TEST.ASST_DIV, " & _
                " MTI_TEST.REMARKS1, " & _
                " MTI_TEST.REMARKS2, " & _
                " MTI_TEST.ICD9CM_CD, " & _
                " MTI_TEST.L_GRP_CD, " & _
                " MTI_TEST.M_GRP_CD, " & _
                " MTI_TEST.DIGS3_GRP_CD, " & _
                " MTI_TEST.MNG_DIV, " & _
                " MTI_TEST.MNG_NO, " & _
                " MTI_TEST.SCORE_CD, " & _
                " MTI_TEST.HSP_OPE_CD, " & _
                " MTI_TEST.DATA_CAPTURE_DT, " & _
                " MTI_TEST.NEW_REG_DT, " & _
                " MTI_TEST.LASTUPDUSER_CD, " & _
                " MTI_TEST.LASTUPD_DT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_TEST " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_TEST.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_TEST.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_TEST.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "

    ' 治療詳細SELECT文 データ件数取得用 (MTI_CARE)
    Public Const sqlSel_MTI_CARE_DATA_CNT As String = _
                " SELECT " & _
                vbTab & vbTab & "COUNT(MTI_CARE.PATIENT_NO) AS DATACOUNT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_CARE " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CARE.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CARE.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CARE.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "


    ' 治療詳細SELECT文 データ取得用 (MTI_CARE)
    Public Const sqlSel_MTI_CARE_DATA_ALL As String = _
                " SELECT " & _
                " MTI_CARE.PATIENT_NO, " & _
                " MTI_CARE.HSP_HISTORY_NO, " & _
                " MTI_CARE.CH_NO, " & _
                " MTI_CARE.CARE_SERIAL_NO, " & _
                " MTI_CARE.CARE_DIV, " & _
                " MTI_CARE.CARE_NM, " & _
                " MTI_CARE.CARE_DT, " & _
                " MTI_CARE.ASST_DIV, " & _
                " MTI_CARE.REMARKS1, " & _
                " MTI_CARE.REMARKS2, " & _
                " MTI_CARE.ICD9CM_CD, " & _
                " MTI_CARE.L_GRP_CD, " & _
                " MTI_CARE.M_GRP_CD, " & _
                " MTI_CARE.DIGS3_GRP_CD, " & _
                " MTI_CARE.MNG_DIV, " & _
                " MTI_CARE.MNG_NO, " & _
                " MTI_CARE.SCORE_CD, " & _
                " MTI_CARE.HSP_OPE_CD, " & _
                " MTI_CARE.DATA_CAPTURE_DT, " & _
                " MTI_CARE.NEW_REG_DT, " & _
                " MTI_CARE.LASTUPDUSER_CD, " & _
                " MTI_CARE.LASTUPD_DT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_CARE " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CARE.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CARE.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CARE.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "

    ' アセスメント1項目1詳細SELECT文 データ件数取得用 ( MTI_ASST1 )
    Public Const sqlSel_MTI_ASST1_DATA_CNT As String = _
                " SELECT " & _
                vbTab & vbTab & "COUNT(MTI_ASST1.PATIENT_NO) AS DATACOUNT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_ASST1 " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_ASST1.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_ASST1.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_ASST1.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "

    ' アセスメント1項目1詳細SELECT文 データ取得用 ( MTI_ASST1 )
    Public Const sqlSel_MTI_ASST1_DATA_ALL As String = _
                " SELECT " & _
                " MTI_ASST1.PATIENT_NO, " & _
                " MTI_ASST1.HSP_HISTORY_NO, " & _
                " MTI_ASST1.CH_NO, " & _
                " MTI_ASST1.ASST_ITM001, " & _
                " MTI_ASST1.ASST_ITM002, " & _
                " MTI_ASST1.ASST_ITM003, " & _
                " MTI_ASST1.ASST_ITM004, " & _
                " MTI_ASST1.ASST_ITM005, " & _
                " MTI_ASST1.ASST_ITM006, " & _
                " MTI_ASST1.ASST_ITM007, " & _
                " MTI_ASST1.ASST_ITM008, " & _
                " MTI_ASST1.ASST_ITM009, " & _
                " MTI_ASST1.ASST_ITM010, " & _
                " MTI_ASST1.ASST_ITM011, " & _
                " MTI_ASST1.ASST_ITM012, " & _
                " MTI_ASST1.ASST_ITM013, " & _
                " MTI_ASST1.ASST_ITM014, " & _
                " MTI_ASST1.ASST_ITM015, " & _
                " MTI_ASST1.ASST_ITM016, " & _
                " MTI_ASST1.ASST_ITM017, " & _
                " MTI_ASST1.ASST_ITM018, " & _
                " MTI_ASST1.ASST_ITM019, " & _
                " MTI_ASST1.ASST_ITM020, " & _
                " MTI_ASST1.ASST_ITM021, " & _
                " MTI_ASST1.ASST_ITM022, " & _
                " MTI_ASST1.ASST_ITM023, " & _
                " MTI_ASST1.ASST_ITM024, " & _
                " MTI_ASST1.ASST_ITM025, " & _
                " MTI_ASST1.ASST_ITM026, " & _
                " MTI_ASST1.ASST_ITM027, " & _
                " MTI_ASST1.ASST_ITM028, " & _
                " MTI_ASST1.ASST_ITM029, " & _
                " MTI_ASST1.ASST_ITM030, " & _
                " MTI_ASST1.ASST_ITM031, " & _
                " MTI_ASST1.ASST_ITM032, " & _
                " MTI_ASST1.ASST_ITM033, " & _
                " MTI_ASST1.ASST_ITM034, " & _
                " MTI_ASST1.ASST_ITM035, " & _
                " MTI_ASST1.ASST_ITM036, " & _
                " MTI_ASST1.ASST_ITM037, " & _
                " MTI_ASST1.ASST_ITM038, " & _
                " MTI_ASST1.ASST_ITM039, " & _
                " MTI_ASST1.ASST_ITM040, " & _
                " MTI_ASST1.ASST_ITM041, " & _
                " MTI_ASST1.ASST_ITM042, " & _
                " MTI_ASST1.ASST_ITM043, " & _
                " MTI_ASST1.ASST_ITM044, " & _
                " MTI_ASST1.ASST_ITM045, " & _
                " MTI_ASST1.ASST_ITM046, " & _
                " MTI_ASST1.ASST_ITM047, " & _
                " MTI_ASST1.ASST_ITM048, " & _
                " MTI_ASST1.ASST_ITM049, " & _
                " MTI_ASST1.ASST_ITM050, " & _
                " MTI_ASST1.ASST_ITM051, " & _
                " MTI_ASST1.ASST_ITM052, " & _
                " MTI_ASST1.ASST_ITM053, " & _
                " MTI_ASST1.ASST_ITM054, " & _
                " MTI_ASST1.ASST_ITM055, " & _
                " MTI_ASST1.ASST_ITM056, " & _
                " MTI_ASST1.ASST_ITM057, " & _
                " MTI_ASST1.ASST_ITM058, " & _
                " MTI_ASST1.ASST_ITM059, " & _
                " MTI_ASST1.ASST_ITM060, " & _
                " MTI_ASST1.ASST_ITM061, " & _
                " MTI_ASST1.ASST_ITM062, " & _
                " MTI_ASST1.ASST_ITM063, " & _
                " MTI_ASST1.ASST_ITM064, " & _
                " MTI_ASST1.ASST_ITM065, " & _
                " MTI_ASST1.ASST_ITM066, " & _
                " MTI_ASST1.ASST_ITM067, " & _
                " MTI_ASST1.ASST_ITM068, " & _
                " MTI_ASST1.ASST_ITM069, " & _
                " MTI_ASST1.ASST_ITM070, " & _
                " MTI_ASST1.ASST_ITM071, " & _
                " MTI_ASST1.ASST_ITM072, " & _
                " MTI_ASST1.ASST_ITM073, " & _
                " MTI_ASST1.ASST_ITM074, " & _
                " MTI_ASST1.ASST_ITM075, " & _
                " MTI_ASST1.ASST_ITM076, " & _
                " MTI_ASST1.ASST_ITM077, " & _
                " MTI_ASST1.ASST_ITM078, " & _
                " MTI_ASST1.ASST_ITM079, " & _
                " MTI_ASST1.ASST_ITM080, " & _
                " MTI_ASST1.ASST_ITM081, " & _
                " MTI_ASST1.ASST_ITM082, " & _
                " MTI_ASST1.ASST_ITM083, " & _
                " MTI_ASST1.ASST_ITM084, " & _
                " MTI_ASST1.ASST_ITM085, " & _
                " MTI_ASST1.ASST_ITM086, " & _
                " MTI_ASST1.ASST_ITM087, " & _
                " MTI_ASST1.ASST_ITM088, " & _
                " MTI_ASST1.ASST_ITM089, " & _
                " MTI_ASST1.ASST_ITM090, " & _
                " MTI_ASST1.ASST_ITM091, " & _
                " MTI_ASST1.ASST_ITM092, " & _
                " MTI_ASST1.ASST_ITM093, " & _
                " MTI_ASST1.ASST_ITM094, " & _
                " MTI_ASST1.ASST_ITM095, " & _
                " MTI_ASST1.ASST_ITM096, " & _
                " MTI_ASST1.ASST_ITM097, " & _
                " MTI_ASST1.ASST_ITM098, " & _
                " MTI_ASST1.ASST_ITM099, " & _
                " MTI_ASST1.ASST_ITM100, " & _
                " MTI_ASST1.ASST_ITM101, " & _
                " MTI_ASST1.ASST_ITM102, " & _
                " MTI_ASST1.ASST_ITM103, " & _
                " MTI_ASST1.ASST_ITM104, " & _
                " MTI_ASST1.ASST_ITM105, " & _
                " MTI_ASST1.ASST_ITM106, " & _
                " MTI_ASST1.ASST_ITM107, " & _
                " MTI_ASST1.ASST_ITM108, " & _
                " MTI_ASST1.ASST_ITM109, " & _
                " MTI_ASST1.ASST_ITM110, " & _
                " MTI_ASST1.ASST_ITM111, " & _
                " MTI_ASST1.ASST_ITM112, " & _
                " MTI_ASST1.ASST_ITM113, " & _
                " MTI_ASST1.ASST_ITM114, " & _
                " MTI_ASST1.ASST_ITM115, " & _
                " MTI_ASST1.ASST_ITM116, " & _
                " MTI_ASST1.ASST_ITM117, " & _
                " MTI_ASST1.ASST_ITM118, " & _
                " MTI_ASST1.ASST_ITM119, " & _
                " MTI_ASST1.ASST_ITM120, " & _
                " MTI_ASST1.ASST_ITM121, " & _
                " MTI_ASST1.ASST_ITM122, " & _
                " MTI_ASST1.ASST_ITM123, " & _
                " MTI_ASST1.ASST_ITM124, " & _
                " MTI_ASST1.ASST_ITM125, " & _
                " MTI_ASST1.ASST_ITM126, " & _
                " MTI_ASST1.ASST_ITM127, " & _
                " MTI_ASST1.ASST_ITM128, " & _
                " MTI_ASST1.ASST_ITM129, " & _
                " MTI_ASST1.ASST_ITM130, " & _
                " MTI_ASST1.ASST_ITM131, " & _
                " MTI_ASST1.ASST_ITM132, " & _
                " MTI_ASST1.LASTUPDUSER_CD, " & _
                " MTI_ASST1.LASTUPD_DT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_ASST1 " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_ASST1.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_ASST1.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_ASST1.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "

    ' アセスメント1項目2詳細SELECT文 データ件数取得用 ( MTI_ASST2 )
    Public Const sqlSel_MTI_ASST2_DATA_CNT As String = _
                " SELECT " & _
                vbTab & vbTab & "COUNT(MTI_ASST2.PATIENT_NO) AS DATACOUNT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_ASST2 " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_ASST2.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_ASST2.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_ASST2.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "

    ' アセスメント1項目2詳細SELECT文 データ取得用 ( MTI_ASST2 )
    Public Const sqlSel_MTI_ASST2_DATA_ALL As String = _
                " SELECT " & _
                " MTI_ASST2.PATIENT_NO, " & _
                " MTI_ASST2.HSP_HISTORY_NO, " & _
                " MTI_ASST2.CH_NO, " & _
                " MTI_ASST2.TEXT1, " & _
                " MTI_ASST2.TEXT2, " & _
                " MTI_ASST2.TEXT3, " & _
                " MTI_ASST2.TEXT4, " & _
                " MTI_ASST2.TEXT5, " & _
                " MTI_ASST2.TEXT6, " & _
                " MTI_ASST2.TEXT7, " & _
                " MTI_ASST2.TEXT8, " & _
                " MTI_ASST2.TEXT9, " & _
                " MTI_ASST2.TEXT10, " & _
                " MTI_ASST2.TEXT11, " & _
                " MTI_ASST2.TEXT12, " & _
                " MTI_ASST2.NUMBER1, " & _
                " MTI_ASST2.NUMBER2, " & _
                " MTI_ASST2.NUMBER3, " & _
                " MTI_ASST2.NUMBER4, " & _
                " MTI_ASST2.NUMBER5, " & _
                " MTI_ASST2.NUMBER6, " & _
                " MTI_ASST2.NUMBER7, " & _
                " MTI_ASST2.NUMBER8, " & _
                " MTI_ASST2.NUMBER9, " & _
                " MTI_ASST2.NUMBER10, " & _
                " MTI_ASST2.NUMBER11, " & _
                " MTI_ASST2.NUMBER12, " & _
                " MTI_ASST2.DATE1, " & _
                " MTI_ASST2.DATE2, " & _
                " MTI_ASST2.DATE3, " & _
                " MTI_ASST2.DATE4, " & _
                " MTI_ASST2.DATE5, " & _
                " MTI_ASST2.DATE6, " & _
                " MTI_ASST2.DATE7, " & _
                " MTI_ASST2.DATE8, " & _
                " MTI_ASST2.DATE9, " & _
                " MTI_ASST2.DATE10, " & _
                " MTI_ASST2.DATE11, " & _
                " MTI_ASST2.DATE12, " & _
                " MTI_ASST2.COMBO1, " & _
                " MTI_ASST2.COMBO2, " & _
                " MTI_ASST2.COMBO3, " & _
                " MTI_ASST2.COMBO4, " & _
                " MTI_ASST2.COMBO5, " & _
                " MTI_ASST2.COMBO6, " & _
                " MTI_ASST2.COMBO7, " & _
                " MTI_ASST2.COMBO8, " & _
                " MTI_ASST2.COMBO9, " & _
                " MTI_ASST2.COMBO10, " & _
                " MTI_ASST2.COMBO11, " & _
                " MTI_ASST2.COMBO12, " & _
                " MTI_ASST2.TEXT13, " & _
                " MTI_ASST2.TEXT14, " & _
                " MTI_ASST2.TEXT15, " & _
                " MTI_ASST2.TEXT16, " & _
                " MTI_ASST2.TEXT17, " & _
                " MTI_ASST2.TEXT18, " & _
                " MTI_ASST2.TEXT19, " & _
                " MTI_ASST2.TEXT20, " & _
                " MTI_ASST2.TEXT21, " & _
                " MTI_ASST2.TEXT22, " & _
                " MTI_ASST2.TEXT23, " & _
                " MTI_ASST2.TEXT24, " & _
                " MTI_ASST2.TEXT25, " & _
                " MTI_ASST2.TEXT26, " & _
                " MTI_ASST2.TEXT27, " & _
                " MTI_ASST2.TEXT28, " & _
                " MTI_ASST2.TEXT29, " & _
                " MTI_ASST2.TEXT30, " & _
                " MTI_ASST2.NUMBER13, " & _
                " MTI_ASST2.NUMBER14, " & _
                " MTI_ASST2.NUMBER15, " & _
                " MTI_ASST2.NUMBER16, " & _
                " MTI_ASST2.NUMBER17, " & _
                " MTI_ASST2.NUMBER18, " & _
                " MTI_ASST2.NUMBER19, " & _
                " MTI_ASST2.NUMBER20, " & _
                " MTI_ASST2.NUMBER21, " & _
                " MTI_ASST2.NUMBER22, " & _
                " MTI_ASST2.NUMBER23, " & _
                " MTI_ASST2.NUMBER24, " & _
                " MTI_ASST2.NUMBER25, " & _
                " MTI_ASST2.NUMBER26, " & _
                " MTI_ASST2.NUMBER27, " & _
                " MTI_ASST2.NUMBER28, " & _
                " MTI_ASST2.NUMBER29, " & _
                " MTI_ASST2.NUMBER30, " & _
                " MTI_ASST2.COMBO13, " & _
                " MTI_ASST2.COMBO14, " & _
                " MTI_ASST2.COMBO15, " & _
                " MTI_ASST2.COMBO16, " & _
                " MTI_ASST2.COMBO17, " & _
                " MTI_ASST2.COMBO18, " & _
                " MTI_ASST2.COMBO19, " & _
                " MTI_ASST2.COMBO20, " & _
                " MTI_ASST2.COMBO21, " & _
                " MTI_ASST2.COMBO22, " & _
                " MTI_ASST2.COMBO23, " & _
                " MTI_ASST2.COMBO24, " & _
                " MTI_ASST2.COMBO25, " & _
                " MTI_ASST2.COMBO26, " & _
                " MTI_ASST2.COMBO27, " & _
                " MTI_ASST2.COMBO28, " & _
                " MTI_ASST2.COMBO29, " & _
                " MTI_ASST2.COMBO30, " & _
                " MTI_ASST2.COMBO31, " & _
                " MTI_ASST2.COMBO32, " & _
                " MTI_ASST2.COMBO33, " & _
                " MTI_ASST2.COMBO34, " & _
                " MTI_ASST2.COMBO35, " & _
                " MTI_ASST2.COMBO36, " & _
                " MTI_ASST2.LASTUPDUSER_CD, " & _
                " MTI_ASST2.LASTUPD_DT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_ASST2 " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_ASST2.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_ASST2.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_ASST2.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "

    ' ２次医療圏詳細SELECT文 データ件数取得用 (MTI_EMERGENCY)
    Public Const sqlSel_MTI_EMERGENCY_DATA_CNT As String = _
                " SELECT " & _
                vbTab & vbTab & "COUNT(MTI_EMERGENCY.PATIENT_NO) AS DATACOUNT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_EMERGENCY " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_EMERGENCY.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_EMERGENCY.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_EMERGENCY.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "

    ' ２次医療圏詳細SELECT文 データ取得用 (MTI_EMERGENCY)
    Public Const sqlSel_MTI_EMERGENCY_DATA_ALL As String = _
                " SELECT " & _
                " MTI_EMERGENCY.PATIENT_NO, " & _
                " MTI_EMERGENCY.HSP_HISTORY_NO, " & _
                " MTI_EMERGENCY.CH_NO, " & _
                " MTI_EMERGENCY.EMERGENCY_SERIAL_NO, " & _
                " MTI_EMERGENCY.IN_METHOD_CD, " & _
                " MTI_EMERGENCY.OUT_METHOD_CD, " & _
                " MTI_EMERGENCY.ENTERING_DT, " & _
                " MTI_EMERGENCY.ENTERING_TIME, " & _
                " MTI_EMERGENCY.LEAVING_DT, " & _
                " MTI_EMERGENCY.LEAVING_TIME, " & _
                " MTI_EMERGENCY.ENTERING_AGE, " & _
                " MTI_EMERGENCY.ENTERING_MONTH_AGE, " & _
                " MTI_EMERGENCY.ENTERING_DAY_AGE, " & _
                " MTI_EMERGENCY.LEAVING_AGE, " & _
                " MTI_EMERGENCY.LEAVING_MONTH_AGE, " & _
                " MTI_EMERGENCY.LEAVING_DAY_AGE, " & _
                " MTI_EMERGENCY.IN_ROOM_DAYS, " & _
                " MTI_EMERGENCY.SEVERE_CD, " & _
                " MTI_EMERGENCY.MED_REQUIRED_TIME, " & _
                " MTI_EMERGENCY.LASTUPDUSER_CD, " & _
                " MTI_EMERGENCY.LASTUPD_DT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_EMERGENCY " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_EMERGENCY.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_EMERGENCY.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_EMERGENCY.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "

    ' 分娩詳細SELECT文 データ件数取得用 (MTI_CB)
    Public Const sqlSel_MTI_CB_DATA_CNT As String = _
                " SELECT " & _
                vbTab & vbTab & "COUNT(MTI_CB.PATIENT_NO) AS DATACOUNT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_CB " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "

    ' 分娩詳細SELECT文 データ取得用 (MTI_CB)
    Public Const sqlSel_MTI_CB_DATA_ALL As String = _
                " SELECT " & _
                " MTI_CB.PATIENT_NO, " & _
                " MTI_CB.HSP_HISTORY_NO, " & _
                " MTI_CB.CH_NO, " & _
                " MTI_CB.CB_DT, " & _
                " MTI_CB.CB_AGE, " & _
                " MTI_CB.CB_MONTH_AGE, " & _
                " MTI_CB.GESTATIONAL_WEEK_COUNT, " & _
                " MTI_CB.GESTATIONAL_DAY_COUNT, " & _
                " MTI_CB.CHD_COUNT, " & _
                " MTI_CB.CB_DIV1, " & _
                " MTI_CB.CB_DIV2, " & _
                " MTI_CB.CB_DIV3, " & _
                " MTI_CB.CB_DIV4, " & _
                " MTI_CB.PREMATURE_BIRTH, " & _
                " MTI_CB.MISCARRIAGE, " & _
                " MTI_CB.BLEEDING_VOLUME, " & _
                " MTI_CB.CAESAREAN_OPE_CD, " & _
                " MTI_CB.CB_CHK1, " & _
                " MTI_CB.CB_CHK2, " & _
                " MTI_CB.CB_CHK3, " & _
                " MTI_CB.REMARKS, " & _
                " MTI_CB.DATA_CAPTURE_DT, " & _
                " MTI_CB.NEW_REG_DT, " & _
                " MTI_CB.LASTUPDUSER_CD, " & _
                " MTI_CB.LASTUPD_DT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_CB " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "

    ' 分娩1詳細SELECT文 データ件数取得用 (MTI_CB_CHILD)
    Public Const sqlSel_MTI_CB_CHILD_DATA_CNT As String = _
                " SELECT " & _
                vbTab & vbTab & "COUNT(MTI_CB_CHILD.PATIENT_NO) AS DATACOUNT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_CB_CHILD " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_CHILD.PATIENT_NO = MTI_CB.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_CHILD.HSP_HISTORY_NO = MTI_CB.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_CHILD.CH_NO = MTI_CB.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CB.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CB.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CB.CH_NO IS NULL "

    ' 分娩1詳細SELECT文 データ取得用 (MTI_CB_CHILD)
    Public Const sqlSel_MTI_CB_CHILD_DATA_ALL As String = _
                " SELECT " & _
                " MTI_CB_CHILD.PATIENT_NO, " & _
                " MTI_CB_CHILD.HSP_HISTORY_NO, " & _
                " MTI_CB_CHILD.CH_NO, " & _
                " MTI_CB_CHILD.CB_SERIAL_NO, " & _
                " MTI_CB_CHILD.GENDER_CD, " & _
                " MTI_CB_CHILD.NEWBORN_STATURE, " & _
                " MTI_CB_CHILD.NEWBORN_WEIGHT, " & _
                " MTI_CB_CHILD.APGARSCORE_1MIN, " & _
                " MTI_CB_CHILD.APGARSCORE_5MIN, " & _
                " MTI_CB_CHILD.IMMATURE, " & _
                " MTI_CB_CHILD.DEFORMITY, " & _
                " MTI_CB_CHILD.STILLBIRTH, " & _
                " MTI_CB_CHILD.CB_PTN1, " & _
                " MTI_CB_CHILD.CB_PTN2, " & _
                " MTI_CB_CHILD.CB_PTN3, " & _
                " MTI_CB_CHILD.CB_PTN4, " & _
                " MTI_CB_CHILD.NEWBORN_NO, " & _
                " MTI_CB_CHILD.CHD_CB_DT, " & _
                " MTI_CB_CHILD.CHD_CB_TIME, " & _
                " MTI_CB_CHILD.CHD_BLOODTYPE_CD, " & _
                " MTI_CB_CHILD.CHD_RH_CD, " & _
                " MTI_CB_CHILD.CHD_PATIENT_NO, " & _
                " MTI_CB_CHILD.CHD_REMARKS, " & _
                " MTI_CB_CHILD.CHD_CB_CHK1, " & _
                " MTI_CB_CHILD.CHD_CB_CHK2, " & _
                " MTI_CB_CHILD.CHD_CB_CHK3, " & _
                " MTI_CB_CHILD.CHD_CB_CHK4, " & _
                " MTI_CB_CHILD.CHD_CB_CHK5, " & _
                " MTI_CB_CHILD.LASTUPDUSER_CD, " & _
                " MTI_CB_CHILD.LASTUPD_DT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_CB_CHILD " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_CHILD.PATIENT_NO = MTI_CB.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_CHILD.HSP_HISTORY_NO = MTI_CB.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_CHILD.CH_NO = MTI_CB.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CB.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CB.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CB.CH_NO IS NULL "

    ' 分娩1再死産児詳細SELECT文 データ件数取得用 (MTI_CB_SB)
    Public Const sqlSel_MTI_CB_SB_DATA_CNT As String = _
                " SELECT " & _
                vbTab & vbTab & "COUNT(MTI_CB_SB.PATIENT_NO) AS DATACOUNT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_CB_SB " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_CHILD " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_SB.PATIENT_NO = MTI_CB_CHILD.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_SB.HSP_HISTORY_NO = MTI_CB_CHILD.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_SB.CH_NO = MTI_CB_CHILD.CH_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_SB.CB_SERIAL_NO = MTI_CB_CHILD.CB_SERIAL_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CB_CHILD.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CB_CHILD.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CB_CHILD.CH_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CB_CHILD.CB_SERIAL_NO IS NULL "

    ' 分娩1再死産児詳細SELECT文 データ取得用 (MTI_CB_SB)
    Public Const sqlSel_MTI_CB_SB_DATA_ALL As String = _
                " SELECT " & _
                " MTI_CB_SB.PATIENT_NO, " & _
                " MTI_CB_SB.HSP_HISTORY_NO, " & _
                " MTI_CB_SB.CH_NO, " & _
                " MTI_CB_SB.CB_SERIAL_NO, " & _
                " MTI_CB_SB.SB_NO, " & _
                " MTI_CB_SB.SB_DT, " & _
                " MTI_CB_SB.SB_TIME, " & _
                " MTI_CB_SB.WEEK_COUNT, " & _
                " MTI_CB_SB.SB_LCT, " & _
                " MTI_CB_SB.AUTOPSY_CHK, " & _
                " MTI_CB_SB.AUTOPSY_NO, " & _
                " MTI_CB_SB.INDUCED_ABORTION_CHK, " & _
                " MTI_CB_SB.MOTHER_CMPC_CHK, " & _
                " MTI_CB_SB.REMARKS, " & _
                " MTI_CB_SB.LASTUPDUSER_CD, " & _
                " MTI_CB_SB.LASTUPD_DT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_CB_SB " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_CHILD " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_SB.PATIENT_NO = MTI_CB_CHILD.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_SB.HSP_HISTORY_NO = MTI_CB_CHILD.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_SB.CH_NO = MTI_CB_CHILD.CH_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_SB.CB_SERIAL_NO = MTI_CB_CHILD.CB_SERIAL_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CB_CHILD.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CB_CHILD.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CB_CHILD.CH_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CB_CHILD.CB_SERIAL_NO IS NULL "

    ' 貸し出し物品基本情報詳細SELECT文 データ件数取得用 (MTI_LENDITM)
    Public Const sqlSel_MTI_LENDITM_DATA_CNT As String = _
                " SELECT " & _
                vbTab & vbTab & "COUNT(MTI_LENDITM.PATIENT_NO) AS DATACOUNT " & _
                " FROM " & _
                vbTab & vbTab & "MTI_LENDITM " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_HSP " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_LENDITM.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_LENDITM.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "XTI_BASICINFO " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_LENDITM.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "(MTI_LENDITM.HSP_HISTORY_NO = 0 " & _
                vbTab & "AND " & _
                vbTab & vbTab & " XTI_BASICINFO.PATIENT_NO IS NULL) " & _
                vbTab & "OR " & _
                vbTab & vbTab & "(MTI_LENDITM.HSP_HISTORY_NO > 0 " & _
                vbTab & "AND " & _
                vbTab & vbTab & " MTI_HSP.PATIENT_NO IS NULL " & _
                vbTab & "AND " & _
                vbTab & vbTab & " MTI_HSP.HSP_HISTORY_NO IS NULL) "

    ' 貸し出し物品基本情報詳細SELECT文 データ取得用 (MTI_LENDITM)
    Public Const sqlSel_MTI_LENDITM_DATA_ALL As String = _
                " SELECT " & _
                " MTI_LENDITM.PATIENT_NO, " & _
                " MTI_LENDITM.HSP_HISTORY_NO, " & _
                " MTI_LENDITM.CH_NO, " & _
                " MTI_LENDITM.RECORD_COUNT, " & _
                " MTI_LENDITM.RECORD_RECEIPT_DT, " & _
                " MTI_LENDITM.RECORD_RECIPIENT_CD, " & _
                " MTI_LENDITM.RECORD_KEEPLCT_CD, " & _
                " MTI_LENDITM.RECORD_ARG_STATUS_CD, " & _
                " MTI_LENDITM.RECORD_MNGSTATUS_CD, " & _
                " MTI_LENDITM.SUMMARY_COUNT, " & _
                " MTI_LENDITM.SUMMARY_RECEIPT_DT, " & _
                " MTI_LENDITM.SUMMARY_KEEPLCT_CD, " & _
                " MTI_LENDITM.SUMMARY_MAKER_CD, " & _
                " MTI_LENDITM.SUMMARY_MNGSTATUS_CD, " & _
                " MTI_LENDITM.OTHER1_COUNT, " & _
                " MTI_LENDITM.OTHER1_RECEIPT_DT, " & _
                " MTI_LENDITM.OTHER1_KEEPLCT_CD, " & _
                " MTI_LENDITM.OTHER1_MNGSTATUS_CD, " & _
                " MTI_LENDITM.OTHER2_COUNT, " & _
                " MTI_LENDITM.OTHER2_RECEIPT_DT, " & _
                " MTI_LENDITM.OTHER2_KEEPLCT_CD, " & _
                " MTI_LENDITM.OTHER2_MNGSTATUS_CD, " & _
                " MTI_LENDITM.OTHER3_COUNT, " & _
                " MTI_LENDITM.OTHER3_RECEIPT_DT, " & _
                " MTI_LENDITM.OTHER3_KEEPLCT_CD, " & _
                " MTI_LENDITM.OTHER3_MNGSTATUS_CD, " & _
                " MTI_LENDITM.SUMMARY_APPROVAL_DT, " & _
                " MTI_LENDITM.LASTUPDUSER_CD, " & _
                " MTI_LENDITM.LASTUPD_DT " & _
                " FROM " & _
                vbTab & vbTab & "MTI_LENDITM " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_HSP " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_LENDITM.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_LENDITM.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "XTI_BASICINFO " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_LENDITM.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "(MTI_LENDITM.HSP_HISTORY_NO = 0 " & _
                vbTab & "AND " & _
                vbTab & vbTab & " XTI_BASICINFO.PATIENT_NO IS NULL) " & _
                vbTab & "OR " & _
                vbTab & vbTab & "(MTI_LENDITM.HSP_HISTORY_NO > 0 " & _
                vbTab & "AND " & _
                vbTab & vbTab & " MTI_HSP.PATIENT_NO IS NULL " & _
                vbTab & "AND " & _
                vbTab & vbTab & " MTI_HSP.HSP_HISTORY_NO IS NULL) "

    ' 貸し出し物品詳細SELECT文 データ件数取得用 (MTI_LEND)
    Public Const sqlSel_MTI_LEND_DATA_CNT As String = _
                " SELECT " & _
                vbTab & vbTab & "COUNT(MTI_LEND.PATIENT_NO) AS DATACOUNT " & _
                " FROM " & _
                vbTab & vbTab & "MTI_LEND " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_HSP " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_LEND.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_LEND.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "XTI_BASICINFO " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_LEND.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "(MTI_LEND.HSP_HISTORY_NO = 0 " & _
                vbTab & "AND " & _
                vbTab & vbTab & " XTI_BASICINFO.PATIENT_NO IS NULL) " & _
                vbTab & "OR " & _
                vbTab & vbTab & "(MTI_LEND.HSP_HISTORY_NO > 0 " & _
                vbTab & "AND " & _
                vbTab & vbTab & " MTI_HSP.PATIENT_NO IS NULL " & _
                vbTab & "AND " & _
                vbTab & vbTab & " MTI_HSP.HSP_HISTORY_NO IS NULL) "

    ' 貸し出し物品詳細SELECT文 データ取得用 (MTI_LEND)
    Public Const sqlSel_MTI_LEND_DATA_ALL As String = _
                " SELECT " & _
                " MTI_LEND.PATIENT_NO, " & _
                " MTI_LEND.HSP_HISTORY_NO, " & _
                " MTI_LEND.CH_NO, " & _
                " MTI_LEND.LENDITEM_CD, " & _
                " MTI_LEND.LENDSERIAL_NO, " & _
                " MTI_LEND.SLIP_CD, " & _
                " MTI_LEND.LENDAIM_CD, " & _
                " MTI_LEND.LCT_CD, " & _
                " MTI_LEND.ISSUE_DT, " & _
                " MTI_LEND.EXPECTBACK_DT, " & _
                " MTI_LEND.URGEDBACK_DT, " & _
                " MTI_LEND.BACK_DT, " & _
                " MTI_LEND.BORROWER_DIV, " & _
                " MTI_LEND.BORROWER_CD, " & _
                " MTI_LEND.BORROWER_NM, " & _
                " MTI_LEND.TAKER_DIV, " & _
                " MTI_LEND.TAKER_CD, " & _
                " MTI_LEND.TAKER_NM, " & _
                " MTI_LEND.LENDCLERK_CD, " & _
                " MTI_LEND.BACKCLERK_CD, " & _
                " MTI_LEND.REMARKS, " & _
                " MTI_LEND.IN_OUT_HSP_DIV, " & _
                " MTI_LEND.LASTUPDUSER_CD, " & _
                " MTI_LEND.LASTUPD_DT " & _
                " FROM " & _
                vbTab & vbTab & "MTI_LEND " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_HSP " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_LEND.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_LEND.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "XTI_BASICINFO " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_LEND.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "(MTI_LEND.HSP_HISTORY_NO = 0 " & _
                vbTab & "AND " & _
                vbTab & vbTab & " XTI_BASICINFO.PATIENT_NO IS NULL) " & _
                vbTab & "OR " & _
                vbTab & vbTab & "(MTI_LEND.HSP_HISTORY_NO > 0 " & _
                vbTab & "AND " & _
                vbTab & vbTab & " MTI_HSP.PATIENT_NO IS NULL " & _
                vbTab & "AND " & _
                vbTab & vbTab & " MTI_HSP.HSP_HISTORY_NO IS NULL) "

    ' Inspect詳細SELECT文 データ件数取得用 (MTI_INSPECT)
    Public Const sqlSel_MTI_INSPECT_DATA_CNT As String = _
                " SELECT " & _
                vbTab & vbTab & "COUNT(MTI_INSPECT.PATIENT_NO) AS DATACOUNT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_INSPECT " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_INSPECT.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_INSPECT.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_INSPECT.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "

    ' Inspect詳細SELECT文 データ取得用 (MTI_INSPECT)
    Public Const sqlSel_MTI_INSPECT_DATA_ALL As String = _
                " SELECT " & _
                " MTI_INSPECT.PATIENT_NO, " & _
                " MTI_INSPECT.HSP_HISTORY_NO, " & _
                " MTI_INSPECT.CH_NO, " & _
                " MTI_INSPECT.INSPECT1_DT, " & _
                " MTI_INSPECT.INSPECT2_DT, " & _
                " MTI_INSPECT.INSPECT3_DT, " & _
                " MTI_INSPECT.INSPECT001_1, " & _
                " MTI_INSPECT.INSPECT001_2, " & _
                " MTI_INSPECT.INSPECT001_3, " & _
                " MTI_INSPECT.DOCTOR001_CD, " & _
                " MTI_INSPECT.INSPECT002_1, " & _
                " MTI_INSPECT.INSPECT002_2, " & _
                " MTI_INSPECT.INSPECT002_3, " & _
                " MTI_INSPECT.DOCTOR002_CD, " & _
                " MTI_INSPECT.INSPECT003_1, " & _
                " MTI_INSPECT.INSPECT003_2, " & _
                " MTI_INSPECT.INSPECT003_3, " & _
                " MTI_INSPECT.DOCTOR003_CD, " & _
                " MTI_INSPECT.INSPECT004_1, " & _
                " MTI_INSPECT.INSPECT004_2, " & _
                " MTI_INSPECT.INSPECT004_3, " & _
                " MTI_INSPECT.DOCTOR004_CD, " & _
                " MTI_INSPECT.INSPECT005_1, " & _
                " MTI_INSPECT.INSPECT005_2, " & _
                " MTI_INSPECT.INSPECT005_3, " & _
                " MTI_INSPECT.DOCTOR005_CD, " & _
                " MTI_INSPECT.INSPECT006_1, " & _
                " MTI_INSPECT.INSPECT006_2, " & _
                " MTI_INSPECT.INSPECT006_3, " & _
                " MTI_INSPECT.DOCTOR006_CD, " & _
                " MTI_INSPECT.INSPECT007_1, " & _
                " MTI_INSPECT.INSPECT007_2, " & _
                " MTI_INSPECT.INSPECT007_3, " & _
                " MTI_INSPECT.DOCTOR007_CD, " & _
                " MTI_INSPECT.INSPECT008_1, " & _
                " MTI_INSPECT.INSPECT008_2, " & _
                " MTI_INSPECT.INSPECT008_3, " & _
                " MTI_INSPECT.DOCTOR008_CD, " & _
                " MTI_INSPECT.INSPECT009_1, " & _
                " MTI_INSPECT.INSPECT009_2, " & _
                " MTI_INSPECT.INSPECT009_3, " & _
                " MTI_INSPECT.DOCTOR009_CD, " & _
                " MTI_INSPECT.INSPECT010_1, " & _
                " MTI_INSPECT.INSPECT010_2, " & _
                " MTI_INSPECT.INSPECT010_3, " & _
                " MTI_INSPECT.DOCTOR010_CD, " & _
                " MTI_INSPECT.INSPECT011_1, " & _
                " MTI_INSPECT.INSPECT011_2, " & _
                " MTI_INSPECT.INSPECT011_3, " & _
                " MTI_INSPECT.DOCTOR011_CD, " & _
                " MTI_INSPECT.INSPECT012_1, " & _
                " MTI_INSPECT.INSPECT012_2, " & _
                " MTI_INSPECT.INSPECT012_3, " & _
                " MTI_INSPECT.DOCTOR012_CD, " & _
                " MTI_INSPECT.INSPECT013_1, " & _
                " MTI_INSPECT.INSPECT013_2, " & _
                " MTI_INSPECT.INSPECT013_3, " & _
                " MTI_INSPECT.DOCTOR013_CD, " & _
                " MTI_INSPECT.INSPECT014_1, " & _
                " MTI_INSPECT.INSPECT014_2, " & _
                " MTI_INSPECT.INSPECT014_3, " & _
                " MTI_INSPECT.DOCTOR014_CD, " & _
                " MTI_INSPECT.INSPECT015_1, " & _
                " MTI_INSPECT.INSPECT015_2, " & _
                " MTI_INSPECT.INSPECT015_3, " & _
                " MTI_INSPECT.DOCTOR015_CD, " & _
                " MTI_INSPECT.INSPECT016_1, " & _
                " MTI_INSPECT.INSPECT016_2, " & _
                " MTI_INSPECT.INSPECT016_3, " & _
                " MTI_INSPECT.DOCTOR016_CD, " & _
                " MTI_INSPECT.INSPECT017_1, " & _
                " MTI_INSPECT.INSPECT017_2, " & _
                " MTI_INSPECT.INSPECT017_3, " & _
                " MTI_INSPECT.DOCTOR017_CD, " & _
                " MTI_INSPECT.INSPECT018_1, " & _
                " MTI_INSPECT.INSPECT018_2, " & _
                " MTI_INSPECT.INSPECT018_3, " & _
                " MTI_INSPECT.DOCTOR018_CD, " & _
                " MTI_INSPECT.INSPECT019_1, " & _
                " MTI_INSPECT.INSPECT019_2, " & _
                " MTI_INSPECT.INSPECT019_3, " & _
                " MTI_INSPECT.DOCTOR019_CD, " & _
                " MTI_INSPECT.INSPECT020_1, " & _
                " MTI_INSPECT.INSPECT020_2, " & _
                " MTI_INSPECT.INSPECT020_3, " & _
                " MTI_INSPECT.DOCTOR020_CD, " & _
                " MTI_INSPECT.INSPECT021_1, " & _
                " MTI_INSPECT.INSPECT021_2, " & _
                " MTI_INSPECT.INSPECT021_3, " & _
                " MTI_INSPECT.DOCTOR021_CD, " & _
                " MTI_INSPECT.INSPECT022_1, " & _
                " MTI_INSPECT.INSPECT022_2, " & _
                " MTI_INSPECT.INSPECT022_3, " & _
                " MTI_INSPECT.DOCTOR022_CD, " & _
                " MTI_INSPECT.INSPECT023_1, " & _
                " MTI_INSPECT.INSPECT023_2, " & _
                " MTI_INSPECT.INSPECT023_3, " & _
                " MTI_INSPECT.DOCTOR023_CD, " & _
                " MTI_INSPECT.INSPECT024_1, " & _
                " MTI_INSPECT.INSPECT024_2, " & _
                " MTI_INSPECT.INSPECT024_3, " & _
                " MTI_INSPECT.DOCTOR024_CD, " & _
                " MTI_INSPECT.INSPECT025_1, " & _
                " MTI_INSPECT.INSPECT025_2, " & _
                " MTI_INSPECT.INSPECT025_3, " & _
                " MTI_INSPECT.DOCTOR025_CD, " & _
                " MTI_INSPECT.INSPECT026_1, " & _
                " MTI_INSPECT.INSPECT026_2, " & _
                " MTI_INSPECT.INSPECT026_3, " & _
                " MTI_INSPECT.DOCTOR026_CD, " & _
                " MTI_INSPECT.INSPECT027_1, " & _
                " MTI_INSPECT.INSPECT027_2, " & _
                " MTI_INSPECT.INSPECT027_3, " & _
                " MTI_INSPECT.DOCTOR027_CD, " & _
                " MTI_INSPECT.INSPECT028_1, " & _
                " MTI_INSPECT.INSPECT028_2, " & _
                " MTI_INSPECT.INSPECT028_3, " & _
                " MTI_INSPECT.DOCTOR028_CD, " & _
                " MTI_INSPECT.INSPECT029_1, " & _
                " MTI_INSPECT.INSPECT029_2, " & _
                " MTI_INSPECT.INSPECT029_3, " & _
                " MTI_INSPECT.DOCTOR029_CD, " & _
                " MTI_INSPECT.INSPECT030_1, " & _
                " MTI_INSPECT.INSPECT030_2, " & _
                " MTI_INSPECT.INSPECT030_3, " & _
                " MTI_INSPECT.DOCTOR030_CD, " & _
                " MTI_INSPECT.INSPECT031_1, " & _
                " MTI_INSPECT.INSPECT031_2, " & _
                " MTI_INSPECT.INSPECT031_3, " & _
                " MTI_INSPECT.DOCTOR031_CD, " & _
                " MTI_INSPECT.INSPECT032_1, " & _
                " MTI_INSPECT.INSPECT032_2, " & _
                " MTI_INSPECT.INSPECT032_3, " & _
                " MTI_INSPECT.DOCTOR032_CD, " & _
                " MTI_INSPECT.INSPECT033_1, " & _
                " MTI_INSPECT.INSPECT033_2, " & _
                " MTI_INSPECT.INSPECT033_3, " & _
                " MTI_INSPECT.DOCTOR033_CD, " & _
                " MTI_INSPECT.INSPECT034_1, " & _
                " MTI_INSPECT.INSPECT034_2, " & _
                " MTI_INSPECT.INSPECT034_3, " & _
                " MTI_INSPECT.DOCTOR034_CD, " & _
                " MTI_INSPECT.INSPECT035_1, " & _
                " MTI_INSPECT.INSPECT035_2, " & _
                " MTI_INSPECT.INSPECT035_3, " & _
                " MTI_INSPECT.DOCTOR035_CD, " & _
                " MTI_INSPECT.INSPECT036_1, " & _
                " MTI_INSPECT.INSPECT036_2, " & _
                " MTI_INSPECT.INSPECT036_3, " & _
                " MTI_INSPECT.DOCTOR036_CD, " & _
                " MTI_INSPECT.INSPECT037_1, " & _
                " MTI_INSPECT.INSPECT037_2, " & _
                " MTI_INSPECT.INSPECT037_3, " & _
                " MTI_INSPECT.DOCTOR037_CD, " & _
                " MTI_INSPECT.INSPECT038_1, " & _
                " MTI_INSPECT.INSPECT038_2, " & _
                " MTI_INSPECT.INSPECT038_3, " & _
                " MTI_INSPECT.DOCTOR038_CD, " & _
                " MTI_INSPECT.INSPECT039_1, " & _
                " MTI_INSPECT.INSPECT039_2, " & _
                " MTI_INSPECT.INSPECT039_3, " & _
                " MTI_INSPECT.DOCTOR039_CD, " & _
                " MTI_INSPECT.INSPECT040_1, " & _
                " MTI_INSPECT.INSPECT040_2, " & _
                " MTI_INSPECT.INSPECT040_3, " & _
                " MTI_INSPECT.DOCTOR040_CD, " & _
                " MTI_INSPECT.AUDITOR_CD, " & _
                " MTI_INSPECT.FINISHING_FLG, " & _
                " MTI_INSPECT.INSPECT_FINISHING_DT, " & _
                " MTI_INSPECT.LASTUPDUSER_CD, " & _
                " MTI_INSPECT.LASTUPD_DT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_INSPECT " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_INSPECT.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_INSPECT.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_INSPECT.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "

    ' クリニカルパス詳細SELECT文 データ件数取得用 (MTI_PATH)
    Public Const sqlSel_MTI_PATH_DATA_CNT As String = _
                " SELECT " & _
                vbTab & vbTab & "COUNT(MTI_PATH.PATIENT_NO) AS DATACOUNT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_PATH " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_PATH.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_PATH.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_PATH.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "

    ' クリニカルパス詳細SELECT文 データ取得用 (MTI_PATH)
    Public Const sqlSel_MTI_PATH_DATA_ALL As String = _
                " SELECT " & _
                " MTI_PATH.PATIENT_NO, " & _
                " MTI_PATH.HSP_HISTORY_NO, " & _
                " MTI_PATH.CH_NO, " & _
                " MTI_PATH.PATH_SERIAL_NO, " & _
                " MTI_PATH.PATH_CD, " & _
                " MTI_PATH.START_DT, " & _
                " MTI_PATH.END_DT, " & _
                " MTI_PATH.DOCTOR_CD, " & _
                " MTI_PATH.VARIANCE_DAY, " & _
                " MTI_PATH.CHK_CD, " & _
                " MTI_PATH.TYPE_CD, " & _
                " MTI_PATH.REASON1_CD, " & _
                " MTI_PATH.REASON2_CD, " & _
                " MTI_PATH.REASON3_CD, " & _
                " MTI_PATH.REASON4_CD, " & _
                " MTI_PATH.REMARKS, " & _
                " MTI_PATH.LASTUPDUSER_CD, " & _
                " MTI_PATH.LASTUPD_DT " & _
                vbTab & "FROM " & _
                vbTab & vbTab & "MTI_PATH " & _
                vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_PATH.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_PATH.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_PATH.CH_NO = MTI_CH.CH_NO " & _
                vbTab & "WHERE " & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                " AND " & _
                vbTab & vbTab & "MTI_CH.CH_NO IS NULL "

    ' 入院患者詳細DELETE文 データ削除用 (MTI_HSP)
    Public Const sqlDel_MTI_HSP_DATA As String = _
                " DELETE " & _
                " FROM MTI_HSP " & _
                " FROM MTI_HSP " & _
                vbTab & vbTab & "INNER JOIN " & _
                "     (SELECT " & _
                vbTab & vbTab & " " & vbTab & "MTI_HSP.PATIENT_NO, " & _
                vbTab & vbTab & " " & vbTab & "MTI_HSP.HSP_HISTORY_NO " & _
                "      FROM " & _
                "         MTI_HSP " & _
                "             LEFT JOIN " & _
                "                 XTI_BASICINFO " & _
                "             ON " & _
                "                 MTI_HSP.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                "      WHERE " & _
                "         XTI_BASICINFO.PATIENT_NO IS NULL " & _
                "     UNION ALL   " & _
                vbTab & " SELECT " & _
                vbTab & vbTab & " " & vbTab & "MTI_HSP.PATIENT_NO, " & _
                vbTab & vbTab & " " & vbTab & "MTI_HSP.HSP_HISTORY_NO " & _
                vbTab & vbTab & " FROM " & _
                "          MTI_HSP " & _
                "             LEFT JOIN " & _
                "                 MTI_CH " & _
                "             ON " & _
                "                 MTI_HSP.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                "                 AND " & _
                "                 MTI_HSP.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                "      WHERE " & _
                "         MTI_CH.PATIENT_NO IS NULL " & _
                "         AND " & _
                "         MTI_CH.HSP_HISTORY_NO IS NULL) AS HSPTMP " & _
                vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & "MTI_HSP.PATIENT_NO = HSPTMP.PATIENT_NO " & _
                vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_HSP.HSP_HISTORY_NO = HSPTMP.HSP_HISTORY_NO "

    ' 章詳細DELETE文 データ削除用 (MTI_CH)
    Public Const sqlDel_MTI_CH_DATA As String = _
                " DELETE " & _
                " FROM MTI_CH " & _
                " FROM MTI_CH " & _
                vbTab & vbTab & "INNER JOIN " & _
                vbTab & vbTab & vbTab & "(SELECT " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.CH_NO " & _
                vbTab & vbTab & vbTab & " FROM " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH  " & _
                vbTab & vbTab & vbTab & vbTab & "LEFT JOIN      " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_HSP " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "ON      " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO       = MTI_HSP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO   = MTI_HSP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & " WHERE " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_HSP.PATIENT_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_HSP.HSP_HISTORY_NO IS NULL " & _
                ") AS CHTMP " & _
                vbTab & vbTab & "ON      " & _
                vbTab & "MTI_CH.PATIENT_NO = CHTMP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO = CHTMP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_CH.CH_NO = CHTMP.CH_NO "

    ' 病棟詳細DELETE文 データ削除用 (MTI_WARD)
    Public Const sqlDel_MTI_WARD_DATA As String = _
                " DELETE " & _
                " FROM MTI_WARD " & _
                " FROM MTI_WARD " & _
                vbTab & vbTab & "INNER JOIN " & _
                vbTab & vbTab & vbTab & "(SELECT " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_WARD.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_WARD.HSP_HISTORY_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_WARD.CH_NO " & _
                vbTab & vbTab & vbTab & " FROM " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_WARD " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_WARD.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_WARD.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_WARD.CH_NO = MTI_CH.CH_NO " & _
                vbTab & vbTab & vbTab & " WHERE " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL) AS WARDTMP " & _
                vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & "MTI_WARD.PATIENT_NO = WARDTMP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_WARD.HSP_HISTORY_NO = WARDTMP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_WARD.CH_NO = WARDTMP.CH_NO "

    ' 医師詳細DELETE文 データ削除用 (MTI_DOCTOR)
    Public Const sqlDel_MTI_DOCTOR_DATA As String = _
                " DELETE " & _
                " FROM MTI_DOCTOR " & _
                " FROM MTI_DOCTOR " & _
                vbTab & vbTab & "INNER JOIN " & _
                vbTab & vbTab & vbTab & "(SELECT " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_DOCTOR.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_DOCTOR.HSP_HISTORY_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_DOCTOR.CH_NO " & _
                vbTab & vbTab & vbTab & " FROM " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_DOCTOR " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_DOCTOR.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_DOCTOR.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_DOCTOR.CH_NO = MTI_CH.CH_NO " & _
                vbTab & vbTab & vbTab & " WHERE " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.CH_NO IS NULL) AS DOCTORTMP " & _
                vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & "MTI_DOCTOR.PATIENT_NO = DOCTORTMP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_DOCTOR.HSP_HISTORY_NO = DOCTORTMP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_DOCTOR.CH_NO = DOCTORTMP.CH_NO "

    ' 医療費詳細DELETE文 データ削除用 (MTI_MED_COST)
    Public Const sqlDel_MTI_MED_COST_DATA As String = _
                " DELETE " & _
                " FROM MTI_MED_COST " & _
                " FROM MTI_MED_COST " & _
                vbTab & vbTab & "INNER JOIN " & _
                vbTab & vbTab & vbTab & "(SELECT " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_MED_COST.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_MED_COST.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & " FROM " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_MED_COST " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_HSP " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_MED_COST.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_MED_COST.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & " WHERE " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_HSP.PATIENT_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_HSP.HSP_HISTORY_NO IS NULL) AS COSTTMP " & _
                vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & "MTI_MED_COST.PATIENT_NO = COSTTMP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_MED_COST.HSP_HISTORY_NO = COSTTMP.HSP_HISTORY_NO "

    ' 部門詳細DELETE文 データ削除用 (MTI_OTHER_DEPT)
    Public Const sqlDel_MTI_OTHER_DEPT_DATA As String = _
                " DELETE " & _
                " FROM MTI_OTHER_DEPT " & _
                " FROM MTI_OTHER_DEPT " & _
                vbTab & vbTab & "INNER JOIN " & _
                vbTab & vbTab & vbTab & "(SELECT " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OTHER_DEPT.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OTHER_DEPT.HSP_HISTORY_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OTHER_DEPT.CH_NO " & _
                vbTab & vbTab & vbTab & " FROM " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OTHER_DEPT " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_OTHER_DEPT.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_OTHER_DEPT.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_OTHER_DEPT.CH_NO = MTI_CH.CH_NO " & _
                vbTab & vbTab & vbTab & " WHERE " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.CH_NO IS NULL) AS DEPTTMP " & _
                vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & "MTI_OTHER_DEPT.PATIENT_NO = DEPTTMP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_OTHER_DEPT.HSP_HISTORY_NO = DEPTTMP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_OTHER_DEPT.CH_NO = DEPTTMP.CH_NO "

    ' 死亡詳細DELETE文 データ削除用 (MTI_DEATH)
    Public Const sqlDel_MTI_DEATH_DATA As String = _
                " DELETE " & _
                " FROM MTI_DEATH " & _
                " FROM MTI_DEATH " & _
                vbTab & vbTab & "INNER JOIN " & _
                vbTab & vbTab & vbTab & "(SELECT " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_DEATH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & " FROM " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_DEATH " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "XTI_BASICINFO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_DEATH.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                vbTab & vbTab & vbTab & " WHERE " & _
                vbTab & vbTab & vbTab & vbTab & "XTI_BASICINFO.PATIENT_NO IS NULL) AS DEATHTMP " & _
                vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & "MTI_DEATH.PATIENT_NO = DEATHTMP.PATIENT_NO "

    ' 主要傷病詳細DELETE文 データ取得用 (MTI_DISEASE)
    Public Const sqlDel_MTI_DISEASE_DATA As String = _
                " DELETE " & _
                " FROM MTI_DISEASE " & _
                " FROM MTI_DISEASE " & _
                vbTab & vbTab & "INNER JOIN " & _
                vbTab & vbTab & vbTab & "(SELECT " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_DISEASE.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_DISEASE.HSP_HISTORY_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_DISEASE.CH_NO " & _
                vbTab & vbTab & vbTab & " FROM MTI_DISEASE " & _
                vbTab & vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_DISEASE.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_DISEASE.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_DISEASE.CH_NO = MTI_CH.CH_NO " & _
                vbTab & vbTab & vbTab & " WHERE " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.CH_NO IS NULL) AS DISEASETMP " & _
                vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & "MTI_DISEASE.PATIENT_NO = DISEASETMP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_DISEASE.HSP_HISTORY_NO = DISEASETMP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_DISEASE.CH_NO = DISEASETMP.CH_NO "

    ' 手術詳細DELETE文 データ取得用 (MTI_OPE)
    Public Const sqlDel_MTI_OPE_DATA As String = _
                " DELETE " & _
                " FROM MTI_OPE " & _
                " FROM MTI_OPE " & _
                vbTab & vbTab & "INNER JOIN " & _
                vbTab & vbTab & vbTab & "(SELECT " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE.HSP_HISTORY_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE.CH_NO " & _
                vbTab & vbTab & vbTab & " FROM " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_OPE.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_OPE.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_OPE.CH_NO = MTI_CH.CH_NO " & _
                vbTab & vbTab & vbTab & " WHERE " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.CH_NO IS NULL) AS OPETMP " & _
                vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & "MTI_OPE.PATIENT_NO = OPETMP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_OPE.HSP_HISTORY_NO = OPETMP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_OPE.CH_NO = OPETMP.CH_NO "

    ' 手術1医師情報詳細DELETE文 データ取得用 (MTI_OPE_DOCTOR)
    Public Const sqlDel_MTI_OPE_DOCTOR_DATA As String = _
                " DELETE " & _
                " FROM MTI_OPE_DOCTOR " & _
                " FROM MTI_OPE_DOCTOR " & _
                vbTab & vbTab & "INNER JOIN " & _
                vbTab & vbTab & vbTab & "(SELECT " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE_DOCTOR.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE_DOCTOR.HSP_HISTORY_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE_DOCTOR.CH_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE_DOCTOR.OPE_SERIAL_NO " & _
                vbTab & vbTab & vbTab & " FROM " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE_DOCTOR " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_OPE " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_OPE_DOCTOR.PATIENT_NO = MTI_OPE.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_OPE_DOCTOR.HSP_HISTORY_NO = MTI_OPE.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_OPE_DOCTOR.CH_NO = MTI_OPE.CH_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_OPE_DOCTOR.OPE_SERIAL_NO = MTI_OPE.OPE_SERIAL_NO " & _
                vbTab & vbTab & vbTab & " WHERE " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE.PATIENT_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE.HSP_HISTORY_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE.CH_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_OPE.OPE_SERIAL_NO IS NULL) AS DOCTORTMP " & _
                vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & "MTI_OPE_DOCTOR.PATIENT_NO = DOCTORTMP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_OPE_DOCTOR.HSP_HISTORY_NO = DOCTORTMP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_OPE_DOCTOR.CH_NO = DOCTORTMP.CH_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_OPE_DOCTOR.OPE_SERIAL_NO = DOCTORTMP.OPE_SERIAL_NO "

    ' 検査詳細DELETE文 データ取得用 (MTI_TEST)
    Public Const sqlDel_MTI_TEST_DATA As String = _
                " DELETE " & _
                " FROM MTI_TEST " & _
                " FROM MTI_TEST " & _
                vbTab & vbTab & "INNER JOIN " & _
                vbTab & vbTab & vbTab & "(SELECT " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_TEST.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_TEST.HSP_HISTORY_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_TEST.CH_NO " & _
                vbTab & vbTab & vbTab & " FROM " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_TEST " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_TEST.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_TEST.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_TEST.CH_NO = MTI_CH.CH_NO " & _
                vbTab & vbTab & vbTab & " WHERE " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.CH_NO IS NULL) AS TESTTMP " & _
                vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & "MTI_TEST.PATIENT_NO = TESTTMP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_TEST.HSP_HISTORY_NO = TESTTMP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_TEST.CH_NO = TESTTMP.CH_NO "

    ' 治療詳細DELETE文 データ取得用 (MTI_CARE)
    Public Const sqlDel_MTI_CARE_DATA As String = _
                " DELETE " & _
                " FROM MTI_CARE " & _
                " FROM MTI_CARE " & _
                vbTab & vbTab & "INNER JOIN " & _
                vbTab & vbTab & vbTab & "(SELECT " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CARE.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CARE.HSP_HISTORY_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CARE.CH_NO " & _
                vbTab & vbTab & vbTab & " FROM " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CARE " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CARE.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CARE.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CARE.CH_NO = MTI_CH.CH_NO " & _
                vbTab & vbTab & vbTab & " WHERE " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.CH_NO IS NULL) AS CARETMP " & _
                vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & "MTI_CARE.PATIENT_NO = CARETMP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_CARE.HSP_HISTORY_NO = CARETMP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_CARE.CH_NO = CARETMP.CH_NO "

    ' アセスメント1項目1詳細DELETE文 データ取得用 ( MTI_ASST1 )
    Public Const sqlDel_MTI_ASST1_DATA As String = _
                " DELETE " & _
                " FROM MTI_ASST1 " & _
                " FROM MTI_ASST1 " & _
                vbTab & vbTab & "INNER JOIN " & _
                vbTab & vbTab & vbTab & "(SELECT " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_ASST1.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_ASST1.HSP_HISTORY_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_ASST1.CH_NO " & _
                vbTab & vbTab & vbTab & " FROM " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_ASST1 " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_ASST1.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_ASST1.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_ASST1.CH_NO = MTI_CH.CH_NO " & _
                vbTab & vbTab & vbTab & " WHERE " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.CH_NO IS NULL) AS ASST1TMP " & _
                vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & "MTI_ASST1.PATIENT_NO = ASST1TMP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_ASST1.HSP_HISTORY_NO = ASST1TMP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_ASST1.CH_NO = ASST1TMP.CH_NO "

    ' アセスメント1項目2詳細DELETE文 データ取得用 ( MTI_ASST2 )
    Public Const sqlDel_MTI_ASST2_DATA As String = _
                " DELETE " & _
                " FROM MTI_ASST2 " & _
                " FROM MTI_ASST2 " & _
                vbTab & vbTab & "INNER JOIN " & _
                vbTab & vbTab & vbTab & "(SELECT " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_ASST2.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_ASST2.HSP_HISTORY_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_ASST2.CH_NO " & _
                vbTab & vbTab & vbTab & " FROM " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_ASST2 " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_ASST2.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_ASST2.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_ASST2.CH_NO = MTI_CH.CH_NO " & _
                vbTab & vbTab & vbTab & " WHERE " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.CH_NO IS NULL) AS ASST2TMP " & _
                vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & "MTI_ASST2.PATIENT_NO = ASST2TMP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_ASST2.HSP_HISTORY_NO = ASST2TMP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_ASST2.CH_NO = ASST2TMP.CH_NO "

    ' ２次医療圏詳細DELETE文 データ取得用 (MTI_EMERGENCY)
    Public Const sqlDel_MTI_EMERGENCY_DATA As String = _
                " DELETE " & _
                " FROM MTI_EMERGENCY " & _
                " FROM MTI_EMERGENCY " & _
                vbTab & vbTab & "INNER JOIN " & _
                vbTab & vbTab & vbTab & "(SELECT " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_EMERGENCY.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_EMERGENCY.HSP_HISTORY_NO," & _
                vbTab & vbTab & vbTab & vbTab & "MTI_EMERGENCY.CH_NO " & _
                vbTab & vbTab & vbTab & " FROM " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_EMERGENCY " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_EMERGENCY.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_EMERGENCY.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_EMERGENCY.CH_NO = MTI_CH.CH_NO " & _
                vbTab & vbTab & vbTab & " WHERE " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.CH_NO IS NULL) AS EMERGENCYTMP " & _
                vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & "MTI_EMERGENCY.PATIENT_NO = EMERGENCYTMP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_EMERGENCY.HSP_HISTORY_NO = EMERGENCYTMP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_EMERGENCY.CH_NO = EMERGENCYTMP.CH_NO "

    ' 分娩詳細DELETE文 データ取得用 (MTI_CB)
    Public Const sqlDel_MTI_CB_DATA As String = _
                " DELETE " & _
                " FROM MTI_CB " & _
                " FROM MTI_CB " & _
                vbTab & vbTab & "INNER JOIN " & _
                vbTab & vbTab & vbTab & "(SELECT " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB.HSP_HISTORY_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB.CH_NO " & _
                vbTab & vbTab & vbTab & " FROM " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CB.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CB.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CB.CH_NO = MTI_CH.CH_NO " & _
                vbTab & vbTab & vbTab & " WHERE " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.CH_NO IS NULL) AS CBTMP " & _
                vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & "MTI_CB.PATIENT_NO = CBTMP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_CB.HSP_HISTORY_NO = CBTMP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_CB.CH_NO = CBTMP.CH_NO "

    ' 分娩1詳細DELETE文 データ取得用 (MTI_CB_CHILD)
    Public Const sqlDel_MTI_CB_CHILD_DATA As String = _
                " DELETE " & _
                " FROM MTI_CB_CHILD " & _
                " FROM MTI_CB_CHILD " & _
                vbTab & vbTab & "INNER JOIN " & _
                vbTab & vbTab & vbTab & "(SELECT " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_CHILD.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_CHILD.HSP_HISTORY_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_CHILD.CH_NO " & _
                vbTab & vbTab & vbTab & " FROM " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_CHILD " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CB " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CB_CHILD.PATIENT_NO = MTI_CB.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CB_CHILD.HSP_HISTORY_NO = MTI_CB.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CB_CHILD.CH_NO = MTI_CB.CH_NO " & _
                vbTab & vbTab & vbTab & " WHERE " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB.PATIENT_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB.HSP_HISTORY_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB.CH_NO IS NULL) AS CHILDTMP " & _
                vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & "MTI_CB_CHILD.PATIENT_NO = CHILDTMP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_CB_CHILD.HSP_HISTORY_NO = CHILDTMP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_CB_CHILD.CH_NO = CHILDTMP.CH_NO "

    ' 分娩1再死産児詳細DELETE文 データ取得用 (MTI_CB_SB)
    Public Const sqlDel_MTI_CB_SB_DATA As String = _
                " DELETE " & _
                " FROM MTI_CB_SB " & _
                " FROM MTI_CB_SB " & _
                vbTab & vbTab & "INNER JOIN " & _
                vbTab & vbTab & vbTab & "(SELECT " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_SB.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_SB.HSP_HISTORY_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_SB.CH_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_SB.CB_SERIAL_NO " & _
                vbTab & vbTab & vbTab & " FROM " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_SB " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CB_CHILD " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CB_SB.PATIENT_NO = MTI_CB_CHILD.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CB_SB.HSP_HISTORY_NO = MTI_CB_CHILD.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CB_SB.CH_NO = MTI_CB_CHILD.CH_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CB_SB.CB_SERIAL_NO = MTI_CB_CHILD.CB_SERIAL_NO " & _
                vbTab & vbTab & vbTab & " WHERE " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_CHILD.PATIENT_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_CHILD.HSP_HISTORY_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_CHILD.CH_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CB_CHILD.CB_SERIAL_NO IS NULL) AS SBTMP " & _
                vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & "MTI_CB_SB.PATIENT_NO = SBTMP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_CB_SB.HSP_HISTORY_NO = SBTMP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_CB_SB.CH_NO = SBTMP.CH_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_CB_SB.CB_SERIAL_NO = SBTMP.CB_SERIAL_NO "

    ' 貸し出し物品基本情報詳細DELETE文 データ取得用 (MTI_LENDITM)
    Public Const sqlDel_MTI_LENDITM_DATA As String = _
                " DELETE " & _
                " FROM MTI_LENDITM " & _
                " FROM MTI_LENDITM " & _
                vbTab & vbTab & "INNER JOIN " & _
                vbTab & vbTab & vbTab & "(SELECT " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_LENDITM.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_LENDITM.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & " FROM " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_LENDITM " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_HSP " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_LENDITM.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_LENDITM.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "XTI_BASICINFO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_LENDITM.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                vbTab & vbTab & vbTab & " WHERE " & _
                vbTab & vbTab & vbTab & vbTab & "(MTI_LENDITM.HSP_HISTORY_NO = 0 " & _
                vbTab & vbTab & vbTab & vbTab & " AND " & _
                vbTab & vbTab & vbTab & vbTab & " XTI_BASICINFO.PATIENT_NO IS NULL) " & _
                vbTab & vbTab & vbTab & "    OR " & _
                vbTab & vbTab & vbTab & vbTab & "(MTI_LENDITM.HSP_HISTORY_NO > 0 " & _
                vbTab & vbTab & vbTab & vbTab & " AND " & _
                vbTab & vbTab & vbTab & vbTab & " MTI_HSP.PATIENT_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & " AND " & _
                vbTab & vbTab & vbTab & vbTab & " MTI_HSP.HSP_HISTORY_NO IS NULL)) AS LENDITMTMP " & _
                vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & "MTI_LENDITM.PATIENT_NO = LENDITMTMP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_LENDITM.HSP_HISTORY_NO = LENDITMTMP.HSP_HISTORY_NO "

    ' 貸し出し物品詳細DELETE文 データ取得用 (MTI_LEND)
    Public Const sqlDel_MTI_LEND_DATA As String = _
                " DELETE " & _
                " FROM MTI_LEND " & _
                " FROM MTI_LEND " & _
                vbTab & vbTab & "INNER JOIN " & _
                vbTab & vbTab & vbTab & "(SELECT " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_LEND.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_LEND.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & " FROM " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_LEND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_HSP " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_LEND.PATIENT_NO = MTI_HSP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_LEND.HSP_HISTORY_NO = MTI_HSP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "XTI_BASICINFO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_LEND.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " & _
                vbTab & vbTab & vbTab & " WHERE " & _
                vbTab & vbTab & vbTab & vbTab & "(MTI_LEND.HSP_HISTORY_NO = 0 " & _
                vbTab & vbTab & vbTab & vbTab & " AND " & _
                vbTab & vbTab & vbTab & vbTab & " XTI_BASICINFO.PATIENT_NO IS NULL) " & _
                vbTab & vbTab & vbTab & vbTab & "OR " & _
                vbTab & vbTab & vbTab & vbTab & "(MTI_LEND.HSP_HISTORY_NO > 0 " & _
                vbTab & vbTab & vbTab & vbTab & " AND " & _
                vbTab & vbTab & vbTab & vbTab & " MTI_HSP.PATIENT_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & " AND " & _
                vbTab & vbTab & vbTab & vbTab & " MTI_HSP.HSP_HISTORY_NO IS NULL)) AS LENDTMP " & _
                vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & "MTI_LEND.PATIENT_NO = LENDTMP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_LEND.HSP_HISTORY_NO = LENDTMP.HSP_HISTORY_NO "

    ' Inspect詳細DELETE文 データ取得用 (MTI_INSPECT)
    Public Const sqlDel_MTI_INSPECT_DATA As String = _
                " DELETE " & _
                " FROM MTI_INSPECT " & _
                " FROM MTI_INSPECT " & _
                vbTab & vbTab & "INNER JOIN " & _
                vbTab & vbTab & vbTab & "(SELECT " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_INSPECT.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_INSPECT.HSP_HISTORY_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_INSPECT.CH_NO " & _
                vbTab & vbTab & vbTab & " FROM " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_INSPECT " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_INSPECT.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_INSPECT.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_INSPECT.CH_NO = MTI_CH.CH_NO " & _
                vbTab & vbTab & vbTab & " WHERE " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.CH_NO IS NULL) AS INSPECTTMP " & _
                vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & "MTI_INSPECT.PATIENT_NO = INSPECTTMP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_INSPECT.HSP_HISTORY_NO = INSPECTTMP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_INSPECT.CH_NO = INSPECTTMP.CH_NO "

    ' クリニカルパス詳細DELETE文 データ取得用 (MTI_PATH)
    Public Const sqlDel_MTI_PATH_DATA As String = _
                " DELETE " & _
                " FROM MTI_PATH " & _
                " FROM MTI_PATH " & _
                vbTab & vbTab & "INNER JOIN " & _
                vbTab & vbTab & vbTab & "(SELECT " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_PATH.PATIENT_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_PATH.HSP_HISTORY_NO, " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_PATH.CH_NO " & _
                vbTab & vbTab & vbTab & " FROM " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_PATH " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "LEFT JOIN " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_CH " & _
                vbTab & vbTab & vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_PATH.PATIENT_NO = MTI_CH.PATIENT_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_PATH.HSP_HISTORY_NO = MTI_CH.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & vbTab & "MTI_PATH.CH_NO = MTI_CH.CH_NO " & _
                vbTab & vbTab & vbTab & " WHERE " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.PATIENT_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.HSP_HISTORY_NO IS NULL " & _
                vbTab & vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & vbTab & "MTI_CH.CH_NO IS NULL) AS PATHTMP " & _
                vbTab & vbTab & "ON " & _
                vbTab & vbTab & vbTab & "MTI_PATH.PATIENT_NO = PATHTMP.PATIENT_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_PATH.HSP_HISTORY_NO = PATHTMP.HSP_HISTORY_NO " & _
                vbTab & vbTab & vbTab & "AND " & _
                vbTab & vbTab & vbTab & "MTI_PATH.CH_NO = PATHTMP.CH_NO "

#End Region

End Class

Friend NotInheritable Class sqlMAX090F010

    ''' <summary>
    ''' Parameter names for sqlUPD_XTI_BASICINFO run from here down to DATA_CAPTURE_DT. Each string
    ''' must match the @ name in the SQL text exactly, including case-insensitive spelling, or the
    ''' bound value is never used and the statement fails with an undeclared variable.
    ''' </summary>
    Public Const prmPATIENT_NO               As String = "@PATIENT_NO" '  -- 患者番号
    Public Const prmPATIENT_NM               As String = "@PATIENT_NM" '  -- 患者名
    Public Const prmPATIENT_KNM              As String = "@PATIENT_KNM" '  -- 患者名カナ
    Public Const prmPREVIOUS1_NM             As String = "@PREVIOUS1_NM" '  -- 旧姓名１
    Public Const prmPREVIOUS1_KNM            As String = "@PREVIOUS1_KNM" '  -- 旧姓カナ１
    Public Const prmPREVIOUS2_NM             As String = "@PREVIOUS2_NM" '  -- 旧姓名２
    Public Const prmPREVIOUS2_KNM            As String = "@PREVIOUS2_KNM" '  -- 旧姓カナ２
    Public Const prmGENDER_CD                As String = "@GENDER_CD" '  -- 性別コード
    Public Const prmBIRTH_DT                 As String = "@BIRTH_DT" '  -- 誕生日
    Public Const prmBLOODTYPE_CD             As String = "@BLOODTYPE_CD" '  -- 血液型コード
    ''' <summary>
    ''' Holds the RH sign code that pairs with the blood type code above, as one value per patient.
    ''' </summary>
    Public Const prmRH_CD                    As String = "@RH_CD" '  -- +/-（RH)コード
    Public Const prmBLOOD_TRAN_CHK           As String = "@BLOOD_TRAN_CHK" '  -- 輸血可／不可チェック
    ''' <summary>
    ''' Used as a value in the basic-info update, and matched against old and new numbers in
    ''' sqlSel_USE_PATIENT and the relation statements further down.
    ''' </summary>
    Public Const prmRELATION_PATIENT_NO      As String = "@RELATION_PATIENT_NO" '  -- 続柄用患者番号
    Public Const prmSMOKING_CHK              As String = "@SMOKING_CHK" '  -- 喫煙チェック
    Public Const prmSMOKING_START_AGE        As String = "@SMOKING_START_AGE" '  -- 喫煙開始年齢
    Public Const prmSMOKING_END_AGE          As String = "@SMOKING_END_AGE" '  -- 喫煙終了年齢
    Public Const prmSMOKING_COUNT            As String = "@SMOKING_COUNT" '  -- 喫煙本数
    Public Const prmSMOKING_AGE              As String = "@SMOKING_AGE" '  -- 喫煙年齢
    Public Const prmDRINKING_CHK             As String = "@DRINKING_CHK" '  -- 飲酒チェック
    Public Const prmPREGNANCY_CHK            As String = "@PREGNANCY_CHK" '  -- 妊娠チェック
    Public Const prmPREGNANCY_COUNT          As String = "@PREGNANCY_COUNT" '  -- 妊娠回数
    Public Const prmCB_CHK                   As String = "@CB_CHK" '  -- 出産チェック
    Public Const prmCB_COUNT                 As String = "@CB_COUNT" '  -- 出産回数
    Public Const prmMENARCHE_AGE             As String = "@MENARCHE_AGE" '  -- 初潮年齢
    Public Const prmMENOPAUSE_AGE            As String = "@MENOPAUSE_AGE" '  -- 閉経年齢
    Public Const prmREMARKS                  As String = "@REMARKS" '  -- 備考
    Public Const prmFIRSTHSPVST_DT           As String = "@FIRSTHSPVST_DT" '  -- 初回入院日
    Public Const prmLASTHSPVST_DT            As String = "@LASTHSPVST_DT" '  -- 最終入院日
    Public Const prmLASTDEPT_CD              As String = "@LASTDEPT_CD" '  -- 前回科コード
    Public Const prmLASTLEFTHSP_DT           As String = "@LASTLEFTHSP_DT" '  -- 退院日
    Public Const prmNATIONALITY_CD           As String = "@NATIONALITY_CD" '  -- 国籍コード
    Public Const prmDOMICILE_ADDRESS_CD      As String = "@DOMICILE_ADDRESS_CD" '  -- 原籍住所コード
    Public Const prmDOMICILE_ADDRESS         As String = "@DOMICILE_ADDRESS" '  -- 原籍住所
    Public Const prmCONTACT_PATIENT_NM       As String = "@CONTACT_PATIENT_NM" '  -- 連絡先対象者氏名
    Public Const prmCONTACT_RELATION         As String = "@CONTACT_RELATION" '  -- 連絡先対象者続柄
    Public Const prmCONTACT_ZIP_CD           As String = "@CONTACT_ZIP_CD" '  -- 連絡先〒
    Public Const prmCONTACT_TELNUMBER        As String = "@CONTACT_TELNUMBER" '  -- 連絡先TEL番号
    Public Const prmCONTACT_ADDRESS          As String = "@CONTACT_ADDRESS" '  -- 連絡先住所
    Public Const prmNEW_REG_DT               As String = "@NEW_REG_DT" '  -- 新規登録日
    Public Const prmDATA_CAPTURE_DT          As String = "@DATA_CAPTURE_DT" '  -- データ取込日
    ''' <summary>
    ''' Every UPDATE in this class stamps LASTUPDUSER_CD and LASTUPD_DT, so these two parameters
    ''' must be bound on every update command, including each statement inside the combined batch.
    ''' </summary>
    Public Const prmLASTUPDUSER_CD           As String = "@LASTUPDUSER_CD" '  -- 操作者コード
    Public Const prmLASTUPD_DT               As String = "@LASTUPD_DT" '  -- 最終更新日
    ''' <summary>
    ''' Binds one date of the cost-detail rows. It is used only by the max-serial query and the
    ''' cost-detail renumbering update.
    ''' </summary>
    Public Const prmMED_COST_DATE            As String = "@MED_COST_DATE" '  -- 医療費明細日付
    ''' <summary>
    ''' The number being given up. Every WHERE that moves rows filters on this value, so only rows
    ''' of the old number are rewritten.
    ''' </summary>
    Public Const prmPATIENT_NO_BFR           As String = "@PATIENT_NO_BFR" '  -- 患者番号（変更前）
    ''' <summary>
    ''' The number that receives the rows. Queries that look at both patients compare against this
    ''' as well as the old number.
    ''' </summary>
    Public Const prmPATIENT_NO_AFT           As String = "@PATIENT_NO_AFT" '  -- 患者番号（変更後）
    ''' <summary>
    ''' Binds the existing history number that the per-table renumbering update looks for. It is
    ''' used only in sqlUPDCND_HSP_HISTORY_NO.
    ''' </summary>
    Public Const prmHSP_HISTORY_NO_OLD       As String = "@HSP_HISTORY_NO_OLD" '  -- 入院歴番号（旧)
    ''' <summary>
    ''' Binds the value written in place of the old history number. It is used only in
    ''' sqlUPDCND_HSP_HISTORY_NO.
    ''' </summary>
    Public Const prmHSP_HISTORY_NO_NEW       As String = "@HSP_HISTORY_NO_NEW" '  -- 入院歴番号（新)
    ''' <summary>
    ''' Binds the serial that identifies one cost-detail row before it is moved. It is used only by
    ''' sqlUpd_MTI_MED_COST_DETAILS_SERIAL_NO.
    ''' </summary>
    Public Const prmSERIAL_NO_OLD            As String = "@SERIAL_NO_OLD" '  -- シリアル番号（旧）
    ''' <summary>
    ''' Binds the serial the moved cost-detail row receives under the new patient number.
    ''' </summary>
    Public Const prmSERIAL_NO_NEW            As String = "@SERIAL_NO_NEW" '  -- シリアル番号（新）

    ''' <summary>
    ''' Column names without the @ prefix, used to read values out of a result row. They cover the
    ''' same columns as the parameters above, but there are none for the last-update stamp or the
    ''' BFR, AFT, history and serial parameters.
    ''' </summary>
    Public Const itmPATIENT_NO               As String = "PATIENT_NO" '  -- 患者番号
    Public Const itmPATIENT_NM               As String = "PATIENT_NM" '  -- 患者名
    Public Const itmPATIENT_KNM              As String = "PATIENT_KNM" '  -- 患者名カナ
    Public Const itmPREVIOUS1_NM             As String = "PREVIOUS1_NM" '  -- 旧姓名１
    Public Const itmPREVIOUS1_KNM            As String = "PREVIOUS1_KNM" '  -- 旧姓カナ１
    Public Const itmPREVIOUS2_NM             As String = "PREVIOUS2_NM" '  -- 旧姓名２
    Public Const itmPREVIOUS2_KNM            As String = "PREVIOUS2_KNM" '  -- 旧姓カナ２
    Public Const itmGENDER_CD                As String = "GENDER_CD" '  -- 性別コード
    Public Const itmBIRTH_DT                 As String = "BIRTH_DT" '  -- 誕生日
    Public Const itmBLOODTYPE_CD             As String = "BLOODTYPE_CD" '  -- 血液型コード
    Public Const itmRH_CD                    As String = "RH_CD" '  -- +/-（RH)コード
    Public Const itmBLOOD_TRAN_CHK           As String = "BLOOD_TRAN_CHK" '  -- 輸血可／不可チェック
    ''' <summary>
    ''' Names the column that points one basic-info row at another patient. sqlSEL4UPD_XTI_BASICINFO
    ''' and sqlUpd_XTI_BASICINFO_2 rewrite it when that patient's number changes.
    ''' </summary>
    Public Const itmRELATION_PATIENT_NO      As String = "RELATION_PATIENT_NO" '  -- 続柄用患者番号
    Public Const itmSMOKING_CHK              As String = "SMOKING_CHK" '  -- 喫煙チェック
    Public Const itmSMOKING_START_AGE        As String = "SMOKING_START_AGE" '  -- 喫煙開始年齢
    Public Const itmSMOKING_END_AGE          As String = "SMOKING_END_AGE" '  -- 喫煙終了年齢
    Public Const itmSMOKING_COUNT            As String = "SMOKING_COUNT" '  -- 喫煙本数
    Public Const itmSMOKING_AGE              As String = "SMOKING_AGE" '  -- 喫煙年齢
    Public Const itmDRINKING_CHK             As String = "DRINKING_CHK" '  -- 飲酒チェック
    Public Const itmPREGNANCY_CHK            As String = "PREGNANCY_CHK" '  -- 妊娠チェック
    Public Const itmPREGNANCY_COUNT          As String = "PREGNANCY_COUNT" '  -- 妊娠回数
    Public Const itmCB_CHK                   As String = "CB_CHK" '  -- 出産チェック
    Public Const itmCB_COUNT                 As String = "CB_COUNT" '  -- 出産回数
    Public Const itmMENARCHE_AGE             As String = "MENARCHE_AGE" '  -- 初潮年齢
    Public Const itmMENOPAUSE_AGE            As String = "MENOPAUSE_AGE" '  -- 閉経年齢
    Public Const itmREMARKS                  As String = "REMARKS" '  -- 備考
    Public Const itmFIRSTHSPVST_DT           As String = "FIRSTHSPVST_DT" '  -- 初回入院日
    Public Const itmLASTHSPVST_DT            As String = "LASTHSPVST_DT" '  -- 最終入院日
    Public Const itmLASTDEPT_CD              As String = "LASTDEPT_CD" '  -- 前回科コード
    Public Const itmLASTLEFTHSP_DT           As String = "LASTLEFTHSP_DT" '  -- 退院日
    Public Const itmNATIONALITY_CD           As String = "NATIONALITY_CD" '  -- 国籍コード
    Public Const itmDOMICILE_ADDRESS_CD      As String = "DOMICILE_ADDRESS_CD" '  -- 原籍住所コード
    Public Const itmDOMICILE_ADDRESS         As String = "DOMICILE_ADDRESS" '  -- 原籍住所
    Public Const itmCONTACT_PATIENT_NM       As String = "CONTACT_PATIENT_NM" '  -- 連絡先対象者氏名
    Public Const itmCONTACT_RELATION         As String = "CONTACT_RELATION" '  -- 連絡先対象者続柄
    Public Const itmCONTACT_ZIP_CD           As String = "CONTACT_ZIP_CD" '  -- 連絡先〒
    Public Const itmCONTACT_TELNUMBER        As String = "CONTACT_TELNUMBER" '  -- 連絡先TEL番号
    Public Const itmCONTACT_ADDRESS          As String = "CONTACT_ADDRESS" '  -- 連絡先住所
    Public Const itmNEW_REG_DT               As String = "NEW_REG_DT" '  -- 新規登録日
    Public Const itmDATA_CAPTURE_DT          As String = "DATA_CAPTURE_DT" '  -- データ取込日

    ''' <summary>
    ''' Condition fragment that matches rows of either the old or the new patient number. The same
    ''' text appears inline in the DPC and stay queries.
    ''' </summary>
    Private Const sqlCND_PATIENT_NO                    As String = " ((PATIENT_NO = @PATIENT_NO_BFR) " & _
                                                                    " OR " & _
                                                                    " (PATIENT_NO = @PATIENT_NO_AFT)) "
    ''' <summary>
    ''' Fragment that sets the last-update stamp. The same assignments are written out inline in
    ''' each update below, so changing this does not change them.
    ''' </summary>
    Private Const sqlCND_LASTUPD                       As String = "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                                                                   "	    LASTUPD_DT = @LASTUPD_DT"
    Private Const sqlUPDCND_HSP_HISTORY_NO             As String = " SET  " & _
                                                                     "    HSP_HISTORY_NO = @HSP_HISTORY_NO_NEW, " & _
                                                                     "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                                                                     "	    LASTUPD_DT = @LASTUPD_DT" & _
                                                                     " WHERE PATIENT_NO = @PATIENT_NO  " & _
                                                                     " AND HSP_HISTORY_NO = @HSP_HISTORY_NO_OLD" & _
                                                                     ""
    ''' <summary>
    ''' Tail that shifts back every history number above 10000 for the patient. For example, 10002
    ''' becomes 2, while 10000 itself and anything lower stay as they are. Because it has no
    ''' history-number filter, it touches all of that patient's rows in the table in one statement.
    ''' That is why it belongs after the per-row renumbering has parked values above 10000, so that
    ''' the moves cannot collide with numbers still in use.
    ''' </summary>
    Private Const sqlUPDCND_HSP_HISTORY_NO_AFT         As String = " SET  " & _
                                                                     "    HSP_HISTORY_NO = CASE WHEN HSP_HISTORY_NO > 10000 THEN HSP_HISTORY_NO - 10000 " & _
                                                                     "                           ELSE HSP_HISTORY_NO END, " & _
                                                                     "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                                                                     "	    LASTUPD_DT = @LASTUPD_DT" & _
                                                                     " WHERE PATIENT_NO = @PATIENT_NO"
    ''' <summary>
    ''' Tail that moves every row of the old number to the new number in one table. Rows already
    ''' under the new number are not filtered out or merged, so any key clash between the two sets
    ''' surfaces as a database error on that table.
    ''' </summary>
    Private Const sqlUPDCOND_PATIENT_NO                As String = " SET  " & _
                                                                     "    PATIENT_NO = @PATIENT_NO_AFT, " & _
                                                                     "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                                                                     "	    LASTUPD_DT = @LASTUPD_DT" & _
                                                                     " WHERE PATIENT_NO = @PATIENT_NO_BFR" & _
                                                                     ""

    Public Const sqlCHK_MTI_DEATH                      As String = " SELECT PATIENT_NO " & _
                                                                   " FROM MTI_DEATH " & _
                                                                   " WHERE PATIENT_NO = @PATIENT_NO"
    ''' <summary>
    ''' Pools the DPC rows of both numbers and returns each HSP_DT, DEPT_CD and MODEL_YEAR
    ''' combination that occurs more than once. For example, if both patients have a row for the
    ''' same admission date, department and model year, the count is 2 and the combination is
    ''' returned. A duplicate that already exists within one number alone is reported too. An empty
    ''' result means the pooled rows have no such repeats.
    ''' </summary>
    Public Const sqlCHK_MTI_DPC                        As String = " SELECT " & _
                                                                     "     S.HSP_DT, " & _
                                                                     "     S.DEPT_CD, " & _
                                                                     "     S.MODEL_YEAR " & _
                                                                     " FROM " & _
                                                                     "     (SELECT " & _
                                                                     "         PATIENT_NO, " & _
                                                                     "         HSP_DT, " & _
                                                                     "         DEPT_CD, " & _
                                                                     "         MODEL_YEAR " & _
                                                                     "     FROM MTI_DPC " & _
                                                                     "     WHERE  ((PATIENT_NO = @PATIENT_NO_BFR) " & _
                                                                     " OR " & _
                                                                     " (PATIENT_NO = @PATIENT_NO_AFT)) ) AS S " & _
                                                                     " GROUP BY " & _
                                                                     "     S.HSP_DT, " & _
                                                                     "     S.DEPT_CD, " & _
                                                                     "     S.MODEL_YEAR " & _
                                                                     " HAVING COUNT(*) > 1 "
    '使用患者番号取得
    Public Const sqlSel_USE_PATIENT As String = _
         "SELECT DISTINCT " & _
         "		AL.PATIENT_NO " & _
         " FROM " & _
         "		( " & _
         "		SELECT " & _
         "			PATIENT_NO " & _
         "		FROM " & _
         "			XTI_BASICINFO " & _
         "		WHERE " & _
         "			(PATIENT_NO = @PATIENT_NO_BFR" & _
         "			 OR " & _
         "			 PATIENT_NO = @PATIENT_NO_AFT) " & _
         "		OR	" & _
         "			(RELATION_PATIENT_NO = @PATIENT_NO_BFR" & _
         "		 	 OR " & _
         "			 RELATION_PATIENT_NO = @PATIENT_NO_AFT) " & _
         "		UNION " & _
         "		SELECT " & _
         "			PATIENT_NO " & _
         "		FROM " & _
         "			MTI_CB_CHILD " & _
         "		WHERE " & _
         "			(CHD_PATIENT_NO = @PATIENT_NO_BFR" & _
         "			 OR " & _
         "			 CHD_PATIENT_NO = @PATIENT_NO_AFT) " & _
         "		) AS AL "

    ''' <summary>
    ''' Lists the discharged stays of both numbers together, with PATIENT_NO telling which side each
    ''' came from. They are sorted by admission date, then discharge date, then history number, so
    ''' ties on both dates still come out in a fixed order.
    ''' </summary>
    Public Const sqlSEL_FOR_UPD_OUT                    As String = " SELECT " & _
                                                                     "     PATIENT_NO, " & _
                                                                     "     HSP_HISTORY_NO, " & _
                                                                     "     HSP_DT, " & _
                                                                     "     OUT_HSP_DT " & _
                                                                     " FROM MTI_HSP " & _
                                                                     " WHERE  ((PATIENT_NO = @PATIENT_NO_BFR) " & _
                                                                     " OR " & _
                                                                     " (PATIENT_NO = @PATIENT_NO_AFT)) " & _
                                                                     "     AND " & _
                                                                     "     (OUT_HSP_DT Is NOT NULL) " & _
                                                                     " ORDER BY " & _
                                                                     "     HSP_DT, " & _
                                                                     "     OUT_HSP_DT, " & _
                                                                     "     HSP_HISTORY_NO "
    ''' <summary>
    ''' Same as the query above, but for stays with no discharge date yet. There is no discharge
    ''' date to sort on, so the order is admission date, then history number.
    ''' </summary>
    Public Const sqlSEL_FOR_UPD_NOOUT                  As String = " SELECT " & _
                                                                     "     PATIENT_NO, " & _
                                                                     "     HSP_HISTORY_NO, " & _
                                                                     "     HSP_DT, " & _
                                                                     "     OUT_HSP_DT " & _
                                                                     " FROM MTI_HSP " & _
                                                                     " WHERE  ((PATIENT_NO = @PATIENT_NO_BFR) " & _
                                                                     " OR " & _
                                                                     " (PATIENT_NO = @PATIENT_NO_AFT)) " & _
                                                                     "     AND " & _
                                                                     "     (OUT_HSP_DT Is NULL) " & _
                                                                     " ORDER BY " & _
                                                                     "     HSP_DT, " & _
                                                                     "     HSP_HISTORY_NO "

    ''' <summary>
    ''' One statement per table, each applying the single history-number replacement to that table.
    ''' The same tables appear in the _AFT list below, so a new table that carries HSP_HISTORY_NO
    ''' must be added to both lists and to the patient-number list.
    ''' </summary>
    Public Const sqlUpd_MTI_HSP_HSP_HISTORY_NO_NEW          As String = " UPDATE MTI_HSP " & sqlUPDCND_HSP_HISTORY_NO
    Public Const sqlUpd_MTI_CH_HSP_HISTORY_NO_NEW           As String = " UPDATE MTI_CH " & sqlUPDCND_HSP_HISTORY_NO
    Public Const sqlUpd_MTI_WARD_HSP_HISTORY_NO_NEW         As String = " UPDATE MTI_WARD " & sqlUPDCND_HSP_HISTORY_NO
    Public Const sqlUpd_MTI_DOCTOR_HSP_HISTORY_NO_NEW       As String = " UPDATE MTI_DOCTOR " & sqlUPDCND_HSP_HISTORY_NO
    Public Const sqlUpd_MTI_MED_COST_HSP_HISTORY_NO_NEW     As String = " UPDATE MTI_MED_COST " & sqlUPDCND_HSP_HISTORY_NO
    Public Const sqlUpd_MTI_ASST1_HSP_HISTORY_NO_NEW        As String = " UPDATE MTI_ASST1 " & sqlUPDCND_HSP_HISTORY_NO
    Public Const sqlUpd_MTI_ASST2_HSP_HISTORY_NO_NEW        As String = " UPDATE MTI_ASST2 " & sqlUPDCND_HSP_HISTORY_NO
    Public Const sqlUpd_MTI_OTHER_DEPT_HSP_HISTORY_NO_NEW   As String = " UPDATE MTI_OTHER_DEPT " & sqlUPDCND_HSP_HISTORY_NO
    Public Const sqlUpd_MTI_DISEASE_HSP_HISTORY_NO_NEW      As String = " UPDATE MTI_DISEASE " & sqlUPDCND_HSP_HISTORY_NO
    Public Const sqlUpd_MTI_OPE_HSP_HISTORY_NO_NEW          As String = " UPDATE MTI_OPE " & sqlUPDCND_HSP_HISTORY_NO
    Public Const sqlUpd_MTI_OPE_DOCTOR_HSP_HISTORY_NO_NEW   As String = " UPDATE MTI_OPE_DOCTOR " & sqlUPDCND_HSP_HISTORY_NO
    Public Const sqlUpd_MTI_TEST_HSP_HISTORY_NO_NEW         As String = " UPDATE MTI_TEST " & sqlUPDCND_HSP_HISTORY_NO
    Public Const sqlUpd_MTI_CARE_HSP_HISTORY_NO_NEW         As String = " UPDATE MTI_CARE " & sqlUPDCND_HSP_HISTORY_NO
    Public Const sqlUpd_MTI_EMERGENCY_HSP_HISTORY_NO_NEW    As String = " UPDATE MTI_EMERGENCY " & sqlUPDCND_HSP_HISTORY_NO
    Public Const sqlUpd_MTI_CB_HSP_HISTORY_NO_NEW           As String = " UPDATE MTI_CB " & sqlUPDCND_HSP_HISTORY_NO
    Public Const sqlUpd_MTI_CB_CHILD_HSP_HISTORY_NO_NEW     As String = " UPDATE MTI_CB_CHILD " & sqlUPDCND_HSP_HISTORY_NO
    Public Const sqlUpd_MTI_CB_SB_HSP_HISTORY_NO_NEW        As String = " UPDATE MTI_CB_SB " & sqlUPDCND_HSP_HISTORY_NO
    Public Const sqlUpd_MTI_PATH_HSP_HISTORY_NO_NEW         As String = " UPDATE MTI_PATH " & sqlUPDCND_HSP_HISTORY_NO
    Public Const sqlUpd_MTI_LENDITM_HSP_HISTORY_NO_NEW      As String = " UPDATE MTI_LENDITM " & sqlUPDCND_HSP_HISTORY_NO
    Public Const sqlUpd_MTI_LEND_HSP_HISTORY_NO_NEW         As String = " UPDATE MTI_LEND " & sqlUPDCND_HSP_HISTORY_NO
    Public Const sqlUpd_MTI_DPC_HSP_HISTORY_NO_NEW          As String = " UPDATE MTI_DPC " & sqlUPDCND_HSP_HISTORY_NO
    Public Const sqlUpd_MTI_INSPECT_HSP_HISTORY_NO_NEW      As String = " UPDATE MTI_INSPECT " & sqlUPDCND_HSP_HISTORY_NO

    ''' <summary>
    ''' One statement per table, each undoing the 10000 offset for all of a patient's history
    ''' numbers. The table list is the same as the replacement list above.
    ''' </summary>
    Public Const sqlUpd_MTI_HSP_HSP_HISTORY_NO_NEW_AFT          As String = " UPDATE MTI_HSP " & sqlUPDCND_HSP_HISTORY_NO_AFT
    Public Const sqlUpd_MTI_CH_HSP_HISTORY_NO_NEW_AFT           As String = " UPDATE MTI_CH " & sqlUPDCND_HSP_HISTORY_NO_AFT
    Public Const sqlUpd_MTI_WARD_HSP_HISTORY_NO_NEW_AFT         As String = " UPDATE MTI_WARD " & sqlUPDCND_HSP_HISTORY_NO_AFT
    Public Const sqlUpd_MTI_DOCTOR_HSP_HISTORY_NO_NEW_AFT       As String = " UPDATE MTI_DOCTOR " & sqlUPDCND_HSP_HISTORY_NO_AFT
    Public Const sqlUpd_MTI_MED_COST_HSP_HISTORY_NO_NEW_AFT     As String = " UPDATE MTI_MED_COST " & sqlUPDCND_HSP_HISTORY_NO_AFT
    Public Const sqlUpd_MTI_ASST1_HSP_HISTORY_NO_NEW_AFT        As String = " UPDATE MTI_ASST1 " & sqlUPDCND_HSP_HISTORY_NO_AFT
    Public Const sqlUpd_MTI_ASST2_HSP_HISTORY_NO_NEW_AFT        As String = " UPDATE MTI_ASST2 " & sqlUPDCND_HSP_HISTORY_NO_AFT
    Public Const sqlUpd_MTI_OTHER_DEPT_HSP_HISTORY_NO_NEW_AFT   As String = " UPDATE MTI_OTHER_DEPT " & sqlUPDCND_HSP_HISTORY_NO_AFT
    Public Const sqlUpd_MTI_DISEASE_HSP_HISTORY_NO_NEW_AFT      As String = " UPDATE MTI_DISEASE " & sqlUPDCND_HSP_HISTORY_NO_AFT
    Public Const sqlUpd_MTI_OPE_HSP_HISTORY_NO_NEW_AFT          As String = " UPDATE MTI_OPE " & sqlUPDCND_HSP_HISTORY_NO_AFT
    Public Const sqlUpd_MTI_OPE_DOCTOR_HSP_HISTORY_NO_NEW_AFT   As String = " UPDATE MTI_OPE_DOCTOR " & sqlUPDCND_HSP_HISTORY_NO_AFT
    Public Const sqlUpd_MTI_TEST_HSP_HISTORY_NO_NEW_AFT         As String = " UPDATE MTI_TEST " & sqlUPDCND_HSP_HISTORY_NO_AFT
    Public Const sqlUpd_MTI_CARE_HSP_HISTORY_NO_NEW_AFT         As String = " UPDATE MTI_CARE " & sqlUPDCND_HSP_HISTORY_NO_AFT
    Public Const sqlUpd_MTI_EMERGENCY_HSP_HISTORY_NO_NEW_AFT    As String = " UPDATE MTI_EMERGENCY " & sqlUPDCND_HSP_HISTORY_NO_AFT
    Public Const sqlUpd_MTI_CB_HSP_HISTORY_NO_NEW_AFT           As String = " UPDATE MTI_CB " & sqlUPDCND_HSP_HISTORY_NO_AFT
    Public Const sqlUpd_MTI_CB_CHILD_HSP_HISTORY_NO_NEW_AFT     As String = " UPDATE MTI_CB_CHILD " & sqlUPDCND_HSP_HISTORY_NO_AFT
    Public Const sqlUpd_MTI_CB_SB_HSP_HISTORY_NO_NEW_AFT        As String = " UPDATE MTI_CB_SB " & sqlUPDCND_HSP_HISTORY_NO_AFT
    Public Const sqlUpd_MTI_PATH_HSP_HISTORY_NO_NEW_AFT         As String = " UPDATE MTI_PATH " & sqlUPDCND_HSP_HISTORY_NO_AFT
    Public Const sqlUpd_MTI_LENDITM_HSP_HISTORY_NO_NEW_AFT      As String = " UPDATE MTI_LENDITM " & sqlUPDCND_HSP_HISTORY_NO_AFT
    Public Const sqlUpd_MTI_LEND_HSP_HISTORY_NO_NEW_AFT         As String = " UPDATE MTI_LEND " & sqlUPDCND_HSP_HISTORY_NO_AFT
    Public Const sqlUpd_MTI_DPC_HSP_HISTORY_NO_NEW_AFT          As String = " UPDATE MTI_DPC " & sqlUPDCND_HSP_HISTORY_NO_AFT
    Public Const sqlUpd_MTI_INSPECT_HSP_HISTORY_NO_NEW_AFT      As String = " UPDATE MTI_INSPECT " & sqlUPDCND_HSP_HISTORY_NO_AFT

    ''' <summary>
    ''' Overwrites every listed column of one basic-info row from parameters, so each @ name here
    ''' must be bound, including values that are to become null. PATIENT_NO is only in the WHERE
    ''' clause and is never changed. No other row is affected.
    ''' </summary>
    Public Const sqlUPD_XTI_BASICINFO                  As String = " UPDATE " & _
                                                                   " XTI_BASICINFO " & _
                                                                   " SET " & _
                                                                   " PATIENT_NM = @PATIENT_NM, " & _
                                                                   " PATIENT_KNM = @PATIENT_KNM, " & _
                                                                   " PREVIOUS1_NM = @PREVIOUS1_NM, " & _
                                                                   " PREVIOUS1_KNM = @PREVIOUS1_KNM, " & _
                                                                   " PREVIOUS2_NM = @PREVIOUS2_NM, " & _
                                                                   " PREVIOUS2_KNM = @PREVIOUS2_KNM, " & _
                                                                   " GENDER_CD = @GENDER_CD, " & _
                                                                   " BIRTH_DT = @BIRTH_DT, " & _
                                                                   " BLOODTYPE_CD = @BLOODTYPE_CD, " & _
                                                                   " RH_CD = @RH_CD, " & _
                                                                   " BLOOD_TRAN_CHK = @BLOOD_TRAN_CHK, " & _
                                                                   " RELATION_PATIENT_NO = @RELATION_PATIENT_NO, " & _
                                                                   " SMOKING_CHK = @SMOKING_CHK, " & _
                                                                   " SMOKING_START_AGE = @SMOKING_START_AGE, " & _
                                                                   " SMOKING_END_AGE = @SMOKING_END_AGE, " & _
                                                                   " SMOKING_COUNT = @SMOKING_COUNT, " & _
                                                                   " SMOKING_AGE = @SMOKING_AGE, " & _
                                                                   " DRINKING_CHK = @DRINKING_CHK, " & _
                                                                   " PREGNANCY_CHK = @PREGNANCY_CHK, " & _
                                                                   " PREGNANCY_COUNT = @PREGNANCY_COUNT, " & _
                                                                   " CB_CHK = @CB_CHK, " & _
                                                                   " CB_COUNT = @CB_COUNT, " & _
                                                                   " MENARCHE_AGE = @MENARCHE_AGE, " & _
                                                                   " MENOPAUSE_AGE = @MENOPAUSE_AGE, " & _
                                                                   " REMARKS = @REMARKS, " & _
                                                                   " FIRSTHSPVST_DT = @FIRSTHSPVST_DT, " & _
                                                                   " LASTHSPVST_DT = @LASTHSPVST_DT, " & _
                                                                   " LASTDEPT_CD = @LASTDEPT_CD, " & _
                                                                   " LASTLEFTHSP_DT = @LASTLEFTHSP_DT, " & _
                                                                   " NATIONALITY_CD = @NATIONALITY_CD, " & _
                                                                   " DOMICILE_ADDRESS_CD = @DOMICILE_ADDRESS_CD, " & _
                                                                   " DOMICILE_ADDRESS = @DOMICILE_ADDRESS, " & _
                                                                   " CONTACT_PATIENT_NM = @CONTACT_PATIENT_NM, " & _
                                                                   " CONTACT_RELATION = @CONTACT_RELATION, " & _
                                                                   " CONTACT_ZIP_CD = @CONTACT_ZIP_CD, " & _
                                                                   " CONTACT_TELNUMBER = @CONTACT_TELNUMBER, " & _
                                                                   " CONTACT_ADDRESS = @CONTACT_ADDRESS, " & _
                                                                   " NEW_REG_DT = @NEW_REG_DT, " & _
                                                                   " DATA_CAPTURE_DT = @DATA_CAPTURE_DT, " & _
                                                                   "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                                                                   "	    LASTUPD_DT = @LASTUPD_DT" & _
                                                                   " WHERE PATIENT_NO = @PATIENT_NO"
    Public Const sqlDEL_XTI_BASICINFO           As String = " DELETE " & _
                                                            " FROM XTI_BASICINFO " & _
                                                            " WHERE PATIENT_NO = @PATIENT_NO"

    ''' <summary>
    ''' Per-table patient-number moves. MTI_DEATH appears here but not in either history-number
    ''' list, so death rows only change owner. Cost details are moved separately by
    ''' sqlUpd_MTI_MED_COST_DETAILS_SERIAL_NO.
    ''' </summary>
    Public Const sqlUpd_MTI_DEATH_PATIENT_NO_NEW        As String = " UPDATE MTI_DEATH " & sqlUPDCOND_PATIENT_NO
    Public Const sqlUpd_MTI_HSP_PATIENT_NO_NEW          As String = " UPDATE MTI_HSP " & sqlUPDCOND_PATIENT_NO
    Public Const sqlUpd_MTI_CH_PATIENT_NO_NEW           As String = " UPDATE MTI_CH " & sqlUPDCOND_PATIENT_NO
    Public Const sqlUpd_MTI_WARD_PATIENT_NO_NEW         As String = " UPDATE MTI_WARD " & sqlUPDCOND_PATIENT_NO
    Public Const sqlUpd_MTI_DOCTOR_PATIENT_NO_NEW       As String = " UPDATE MTI_DOCTOR " & sqlUPDCOND_PATIENT_NO
    Public Const sqlUpd_MTI_MED_COST_PATIENT_NO_NEW     As String = " UPDATE MTI_MED_COST " & sqlUPDCOND_PATIENT_NO
    Public Const sqlUpd_MTI_ASST1_PATIENT_NO_NEW        As String = " UPDATE MTI_ASST1 " & sqlUPDCOND_PATIENT_NO
    Public Const sqlUpd_MTI_ASST2_PATIENT_NO_NEW        As String = " UPDATE MTI_ASST2 " & sqlUPDCOND_PATIENT_NO
    Public Const sqlUpd_MTI_OTHER_DEPT_PATIENT_NO_NEW   As String = " UPDATE MTI_OTHER_DEPT " & sqlUPDCOND_PATIENT_NO
    Public Const sqlUpd_MTI_DISEASE_PATIENT_NO_NEW      As String = " UPDATE MTI_DISEASE " & sqlUPDCOND_PATIENT_NO
    Public Const sqlUpd_MTI_OPE_PATIENT_NO_NEW          As String = " UPDATE MTI_OPE " & sqlUPDCOND_PATIENT_NO
    Public Const sqlUpd_MTI_OPE_DOCTOR_PATIENT_NO_NEW   As String = " UPDATE MTI_OPE_DOCTOR " & sqlUPDCOND_PATIENT_NO
    Public Const sqlUpd_MTI_TEST_PATIENT_NO_NEW         As String = " UPDATE MTI_TEST " & sqlUPDCOND_PATIENT_NO
    Public Const sqlUpd_MTI_CARE_PATIENT_NO_NEW         As String = " UPDATE MTI_CARE " & sqlUPDCOND_PATIENT_NO
    Public Const sqlUpd_MTI_EMERGENCY_PATIENT_NO_NEW    As String = " UPDATE MTI_EMERGENCY " & sqlUPDCOND_PATIENT_NO
    Public Const sqlUpd_MTI_CB_PATIENT_NO_NEW           As String = " UPDATE MTI_CB " & sqlUPDCOND_PATIENT_NO
    Public Const sqlUpd_MTI_CB_CHILD_PATIENT_NO_NEW     As String = " UPDATE MTI_CB_CHILD " & sqlUPDCOND_PATIENT_NO
    Public Const sqlUpd_MTI_CB_SB_PATIENT_NO_NEW        As String = " UPDATE MTI_CB_SB " & sqlUPDCOND_PATIENT_NO
    Public Const sqlUpd_MTI_PATH_PATIENT_NO_NEW         As String = " UPDATE MTI_PATH " & sqlUPDCOND_PATIENT_NO
    Public Const sqlUpd_MTI_LENDITM_PATIENT_NO_NEW      As String = " UPDATE MTI_LENDITM " & sqlUPDCOND_PATIENT_NO
    Public Const sqlUpd_MTI_LEND_PATIENT_NO_NEW         As String = " UPDATE MTI_LEND " & sqlUPDCOND_PATIENT_NO
    Public Const sqlUpd_MTI_DPC_PATIENT_NO_NEW          As String = " UPDATE MTI_DPC " & sqlUPDCOND_PATIENT_NO
    Public Const sqlUpd_MTI_INSPECT_PATIENT_NO_NEW      As String = " UPDATE MTI_INSPECT " & sqlUPDCOND_PATIENT_NO
    ''' <summary>
    ''' Joins all the per-table moves into one batch separated by semicolons, so a single command
    ''' runs them in the listed order. Every piece uses the same four parameters (BFR, AFT and the
    ''' last-update pair), so one parameter set serves the whole batch. The last piece has no
    ''' trailing semicolon. A new table must be added both as its own constant and here.
    ''' </summary>
    Public Const sqlUpd_PATIENT_NO_NEW                  As String = _
        sqlUpd_MTI_DEATH_PATIENT_NO_NEW & ";" & _
        " " & _
        sqlUpd_MTI_HSP_PATIENT_NO_NEW & ";" & _
        " " & _
        sqlUpd_MTI_CH_PATIENT_NO_NEW & ";" & _
        " " & _
        sqlUpd_MTI_WARD_PATIENT_NO_NEW & ";" & _
        " " & _
        sqlUpd_MTI_DOCTOR_PATIENT_NO_NEW & ";" & _
        " " & _
        sqlUpd_MTI_MED_COST_PATIENT_NO_NEW & ";" & _
        " " & _
        sqlUpd_MTI_ASST1_PATIENT_NO_NEW & ";" & _
        " " & _
        sqlUpd_MTI_ASST2_PATIENT_NO_NEW & ";" & _
        " " & _
        sqlUpd_MTI_OTHER_DEPT_PATIENT_NO_NEW & ";" & _
        " " & _
        sqlUpd_MTI_DISEASE_PATIENT_NO_NEW & ";" & _
        " " & _
        sqlUpd_MTI_OPE_PATIENT_NO_NEW & ";" & _
        " " & _
        sqlUpd_MTI_OPE_DOCTOR_PATIENT_NO_NEW & ";" & _
        " " & _
        sqlUpd_MTI_TEST_PATIENT_NO_NEW & ";" & _
        " " & _
        sqlUpd_MTI_CARE_PATIENT_NO_NEW & ";" & _
        " " & _
        sqlUpd_MTI_EMERGENCY_PATIENT_NO_NEW & ";" & _
        " " & _
        sqlUpd_MTI_CB_PATIENT_NO_NEW & ";" & _
        " " & _
        sqlUpd_MTI_CB_CHILD_PATIENT_NO_NEW & ";" & _
        " " & _
        sqlUpd_MTI_CB_SB_PATIENT_NO_NEW & ";" & _
        " " & _
        sqlUpd_MTI_PATH_PATIENT_NO_NEW & ";" & _
        " " & _
        sqlUpd_MTI_LENDITM_PATIENT_NO_NEW & ";" & _
        " " & _
        sqlUpd_MTI_LEND_PATIENT_NO_NEW & ";" & _
        " " & _
        sqlUpd_MTI_DPC_PATIENT_NO_NEW & ";" & _
        " " & _
        sqlUpd_MTI_INSPECT_PATIENT_NO_NEW


    ''' <summary>
    ''' Reads the basic-info rows that point at the old number. The hints take row-level update
    ''' locks, and NOWAIT makes the statement fail at once rather than wait if another session holds
    ''' one of those rows. Inside a transaction the locks are held until it ends, which keeps the
    ''' rows stable for sqlUpd_XTI_BASICINFO_2.
    ''' </summary>
    Public Const sqlSEL4UPD_XTI_BASICINFO           As String = "SELECT PATIENT_NO " & _
                                                                " FROM XTI_BASICINFO " & _
                                                                " WITH(UPDLOCK,ROWLOCK,NOWAIT) " & _
                                                                 " WHERE RELATION_PATIENT_NO = @PATIENT_NO_BFR"
    ''' <summary>
    ''' Redirects every relation reference from the old number to the new one and stamps the last
    ''' update. Only the referencing rows change, never the rows' own PATIENT_NO.
    ''' </summary>
    Public Const sqlUpd_XTI_BASICINFO_2             As String = "UPDATE XTI_BASICINFO " & _
                                                                " SET RELATION_PATIENT_NO = @PATIENT_NO_AFT,        LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                                                                "	    LASTUPD_DT = @LASTUPD_DT" & _
                                                                " WHERE RELATION_PATIENT_NO = @PATIENT_NO_BFR"

    ''' <summary>
    ''' Same locking read as for basic info, but for child records whose CHD_PATIENT_NO is the old
    ''' number. NOWAIT makes the statement fail at once if a row is already locked.
    ''' </summary>
    Public Const sqlSEL4UPD_MTI_CB_CHILD            As String = "SELECT PATIENT_NO  " & _
                                                                " FROM MTI_CB_CHILD " & _
                                                                " WITH(UPDLOCK,ROWLOCK,NOWAIT)  " & _
                                                                 " WHERE CHD_PATIENT_NO = @PATIENT_NO_BFR"
    ''' <summary>
    ''' Points child records at the new number. The owning PATIENT_NO of the record is left as it
    ''' is.
    ''' </summary>
    Public Const sqlUpd_MTI_CB_CHILD_2              As String = "UPDATE MTI_CB_CHILD  " & _
                                                                " SET CHD_PATIENT_NO = @PATIENT_NO_AFT,        LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                                                                "	    LASTUPD_DT = @LASTUPD_DT " & _
                                                                " WHERE CHD_PATIENT_NO = @PATIENT_NO_BFR"


    ''' <summary>
    ''' Returns every cost-detail row of one patient, ordered by date and then serial. That gives a
    ''' stable order for walking the rows one by one.
    ''' </summary>
    Public Const sqlSel_MTI_MED_COST_DETAILS       As String = " SELECT PATIENT_NO, " & _
                                                               "     MED_COST_DATE, " & _
                                                               "     SERIAL_NO " & _
                                                               " FROM MTI_MED_COST_DETAILS " & _
                                                               " WHERE PATIENT_NO = @PATIENT_NO" & _
                                                               " ORDER BY " & _
                                                               "MED_COST_DATE ASC, " & _
                                                               "SERIAL_NO ASC "
    ''' <summary>
    ''' Returns the highest serial for one patient on one date. If the patient has no rows on that
    ''' date, the grouped query returns no row at all rather than a null, so the caller must treat
    ''' an empty result as "no serial yet".
    ''' </summary>
    Public Const sqlSel_MTI_MED_COST_DETAILS_MAX_SERIAL_NO         As String = " SELECT " & _
                                                                               "PATIENT_NO, " & _
                                                                               " MED_COST_DATE, " & _
                                                                               " MAX(SERIAL_NO) AS SERIAL_NO " & _
                                                                               " FROM MTI_MED_COST_DETAILS " & _
                                                                               " WHERE PATIENT_NO = @PATIENT_NO " & _
                                                                               "  AND MED_COST_DATE = @MED_COST_DATE" & _
                                                                               " GROUP BY PATIENT_NO, MED_COST_DATE "
    Public Const sqlUpd_MTI_MED_COST_DETAILS_SERIAL_NO     As String = " UPDATE MTI_MED_COST_DETAILS " & _
                                                                       " SET SERIAL_NO = @SERIAL_NO_NEW, " & _
                                                                       "     PATIENT_NO = @PATIENT_NO_AFT, " & _
                                                                       "       LASTUPDUSER_CD = @LASTUPDUSER_CD, " & _
                                                                       "	    LASTUPD_DT = @LASTUPD_DT" & _
                                                                       " WHERE PATIENT_NO = @PATIENT_NO_BFR " & _
                                                                       "  AND MED_COST_DATE = @MED_COST_DATE " & _
                                                                       "  AND SERIAL_NO = @SERIAL_NO_OLD"

    '貸出品目
    Public Const sqlDel_MTI_LENDITM As String = _
        " DELETE MTI_LENDITM WHERE " & _
        "		PATIENT_NO		= @PATIENT_NO AND HSP_HISTORY_NO	= 0 " & _
        " AND CH_NO			= 0 "

    '貸出
    Public Const sqlDel_MTI_LEND                   As String = " DELETE MTI_LEND WHERE" & _
        "		PATIENT_NO		= @PATIENT_NO AND HSP_HISTORY_NO	= 0 " & _
        " AND CH_NO			= 0 "

    '管理品目情報履歴(新規)
    Public Const sqlUpd_LTI_LENDINFO As String = _
        "UPDATE LTI_LENDINFO " & _
        "SET " & _
        "PATIENT_NO	= @PATIENT_NO_AFT," & _
        "SERIAL_NO	= SERIAL_NO + ISNULL(MAX_SERIAL,0) " & _
        " FROM " & _
        "LTI_LENDINFO LEFT JOIN " & _
        "(SELECT " & _
        "@PATIENT_NO_BFR AS PATIENT_NO," & _
        "MNGITEM_CD,ISNULL(MAX(SERIAL_NO),0) AS MAX_SERIAL" & _
        " FROM LTI_MNGITEMINFO" & _
        " WHERE" & _
        " PATIENT_NO		= @PATIENT_NO_AFT" & _
        " GROUP BY PATIENT_NO,MNGITEM_CD" & _
        ") AS TMP ON" & _
        "		LTI_LENDINFO.PATIENT_NO	= TMP.PATIENT_NO" & _
        "	AND LTI_LENDINFO.MNGITEM_CD = TMP.MNGITEM_CD" & _
        " WHERE" & _
        " LTI_LENDINFO.PATIENT_NO	= @PATIENT_NO_BFR"

    '管理品目情報履歴(入院)
    Public Const sqlUpd_LTI_MNGITEMINFO As String = _
        "UPDATE LTI_MNGITEMINFO " & _
        "SET " & _
        "PATIENT_NO	= @PATIENT_NO_AFT," & _
        "SERIAL_NO	= SERIAL_NO + ISNULL(MAX_SERIAL,0) " & _
        " FROM " & _
        "LTI_MNGITEMINFO LEFT JOIN " & _
        "(SELECT " & _
        "@PATIENT_NO_BFR AS PATIENT_NO," & _
        "MNGITEM_CD,ISNULL(MAX(SERIAL_NO),0) AS MAX_SERIAL" & _
        " FROM LTI_MNGITEMINFO" & _
        " WHERE" & _
        " PATIENT_NO		= @PATIENT_NO_AFT" & _
        " GROUP BY PATIENT_NO,MNGITEM_CD" & _
        ") AS TMP ON" & _
        "		LTI_MNGITEMINFO.PATIENT_NO	= TMP.PATIENT_NO" & _
        "	AND LTI_MNGITEMINFO.MNGITEM_CD	= TMP.MNGITEM_CD" & _
        " WHERE" & _
        " LTI_MNGITEMINFO.PATIENT_NO	= @PATIENT_NO_BFR"

    End Class

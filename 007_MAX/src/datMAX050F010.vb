''' <summary>
''' Declares record classes built only from public fields, with no methods and no shared state, so
''' each instance is an independent set of values that callers fill and read in any order. The first
''' class holds a single Integer row count that starts at 0. The others mirror row layouts, and most
''' begin with PATIENT_NO, HSP_HISTORY_NO and CH_NO, some adding a serial number after them.
''' Value-type fields are Nullable, so an absent value stays Nothing instead of 0 or Date.MinValue,
''' and String fields stay Nothing until assigned. None of the classes validate, derive or
''' cross-check their fields.
''' </summary>
Friend NotInheritable Class datMAX050F010_Rec                    'データ取得用集合格納場所
    ' データ行数
    Public DATACOUNT As Integer                         ' データ行数

End Class

''' <summary>
''' Carries PATIENT_NO and HSP_HISTORY_NO but no CH_NO, unlike most records here. To match it with
''' them, compare those two fields only.
''' </summary>
Friend NotInheritable Class datMAX050F010_MTIHSP_Rec                    'MTIHSPﾃﾞｰﾀ集合格納場所
    Public PATIENT_NO As String               ' 患者番号
    ''' <summary>
    ''' This field is Nullable here, but the MAX040F010 lending record declares it as a plain
    ''' Integer. Converting a Nothing value into that field throws InvalidOperationException, so
    ''' check HasValue first or use GetValueOrDefault, which gives 0.
    ''' </summary>
    Public HSP_HISTORY_NO As Nullable(Of Integer)              ' 入院履歴番号
    Public BYOREKI_NO As String               ' 病歴番号
    Public DEPT_CD As String               ' 診療科コード
    Public WARD_CD As String               ' 病棟コード
    Public DOCTOR_CD As String               ' 医師コード
    Public HSP_CNL_CD As String               ' 入院経路
    ''' <summary>
    ''' The flag is a Nullable(Of Integer) rather than a Boolean, so it has three states. In VB,
    ''' READMISSION_FLG = 1 yields Nothing when the field is Nothing, and an If statement treats
    ''' that as False.
    ''' </summary>
    Public READMISSION_FLG As Nullable(Of Integer)              ' 再入院ﾌﾗｸﾞ
    Public HSP_AIM_CD As String               ' 入院目的コード
    Public HSP_FORM_CD As String               ' 入院形態コード
    ''' <summary>
    ''' The date and its time are stored apart, with the time as a String. Nothing here checks the
    ''' time's format or keeps HSP_DT free of a time part.
    ''' </summary>
    Public HSP_DT As Nullable(Of Date)         ' 入院年月日
    Public HSP_TIME As String               ' 入院時刻
    ''' <summary>
    ''' The three age fields are set independently. Nothing here derives one from another or from
    ''' HSP_DT, so they can disagree if only one is changed.
    ''' </summary>
    Public HSP_AGE As Nullable(Of Integer)              ' 入院年齢
    Public HSP_MONTH_AGE As Nullable(Of Integer)              ' 入院月齢
    Public HSP_DAY_AGE As Nullable(Of Integer)              ' 入院日齢
    Public OUT_HSP_DT As Nullable(Of Date)         ' 退院年月日
    Public OUT_HSP_TIME As String               ' 退院時刻
    Public OUT_HSP_AGE As Nullable(Of Integer)              ' 退院年齢
    Public OUT_HSP_MONTH_AGE As Nullable(Of Integer)              ' 退院月齢
    Public OUT_HSP_DAY_AGE As Nullable(Of Integer)              ' 退院日齢
    Public OUT_HSP_CNL_CD As String               ' 退院経路
    Public OUT_HSP_OUTCOME_CD As String               ' 退院時転帰
    ''' <summary>
    ''' This is a stored value, not a computed one. Nothing in this class recalculates it when
    ''' HSP_DT or OUT_HSP_DT changes.
    ''' </summary>
    Public HSP_DAYS As Nullable(Of Integer)              ' 在院日数
    ''' <summary>
    ''' Fields ending in _CHK are Strings, unlike the Integer flags, so they must be compared as
    ''' text. Nothing means the field was never assigned.
    ''' </summary>
    Public CHANGE_DEPT_CHK As String               ' 転科
    Public HOLD_DEPT_CHK As String               ' 一時外出
    Public TAKE_AMBULANCE_CHK As String               ' 救急車使用
    Public PLAN_EMERGENCY_CD As String               ' 入院種別
    Public CLINICAL_TRIAL_CHK As String               ' 治験
    Public LAST_SELF_OTHER_HSP_DIV As String
    Public LAST_OUT_HSP_DT As Nullable(Of Date)
    Public DPC_NO As String               ' DPC番号
    ''' <summary>
    ''' Nullable(Of Integer) caps the amount at 2,147,483,647. Assigning a larger Long total here
    ''' throws OverflowException, because VB checks integer conversions by default.
    ''' </summary>
    Public TOTAL_MED_COST As Nullable(Of Integer)              ' 総医療費
    ''' <summary>
    ''' This count is kept on its own. Nothing ties it to how many MED_COST fields in a MTIMEDCOST
    ''' record hold values.
    ''' </summary>
    Public MED_COST_COUNT As Nullable(Of Integer)              ' 調査対象項目数
    Public EXCLUDE_STATISTICS_FLG As Nullable(Of Integer)              ' 統計対象外フラグ
    Public SAME_DISEASE_LAST_HSP_DT As Nullable(Of Date)         ' 同一疾病の前回入院年月日
    Public REMARKS As String               ' 備考
    Public HSP_INFECTION_CHK As String               ' 入院に関連する感染症
    ''' <summary>
    ''' The six free items are separate fields, not an array. Code that walks them must name each
    ''' one, and a seventh item would need a new field.
    ''' </summary>
    Public HSP_FREEITEM1 As String               ' フリーアイテム１
    Public HSP_FREEITEM2 As String               ' フリーアイテム２
    Public HSP_FREEITEM3 As String               ' フリーアイテム３
    Public HSP_FREEITEM4 As String               ' フリーアイテム４
    Public HSP_FREEITEM5 As String               ' フリーアイテム５
    Public HSP_FREEITEM6 As String               ' フリーアイテム６
    Public DISEASE_READMISSION_FLG As Nullable(Of Integer)              ' 3ヶ月以内再入院
    ''' <summary>
    ''' STATURE and WEIGHT are Doubles, so a value such as 170.5 keeps its fraction. Testing two
    ''' computed Doubles for exact equality can fail even when they look equal.
    ''' </summary>
    Public STATURE As Nullable(Of Double)               ' 身長
    Public WEIGHT As Nullable(Of Double)               ' 体重
    Public TIME_OUT_FLG As Nullable(Of Integer)              ' 経過レコード削除フラグ
    ''' <summary>
    ''' The closing audit fields are plain assignable values. Nothing in these classes fills them,
    ''' so whoever saves a record must set them.
    ''' </summary>
    Public DATA_CAPTURE_DT As Nullable(Of Date)         ' データ取込日
    Public NEW_REG_DT As Nullable(Of Date)         ' 新規登録日
    Public LASTUPDUSER_CD As String               ' 最終更新利用者
    Public LASTUPD_DT As Nullable(Of Date)         ' 最終更新日
End Class

''' <summary>
''' Begins with PATIENT_NO, HSP_HISTORY_NO and CH_NO, the same three fields that open the ward,
''' doctor, cost, other-department, disease, operation, operation-doctor, test and care records.
''' Matching all three links those rows to one instance. Many columns of MTIHSP are repeated here as
''' independent copies, and nothing keeps the two in step.
''' </summary>
Friend NotInheritable Class datMAX050F010_MTICH_Rec                     'MTICHﾃﾞｰﾀ集合格納場所
    Public PATIENT_NO As String               ' 患者番号
    Public HSP_HISTORY_NO As Nullable(Of Integer)              ' 入院履歴番号
    ''' <summary>
    ''' The key fields are Nullable, so two records whose CH_NO is Nothing compare as Nothing, not
    ''' True, under VB's = operator. Nullable.Equals treats two Nothing values as equal, which makes
    ''' it the safer test for a three-field match.
    ''' </summary>
    Public CH_NO As Nullable(Of Integer)
    Public BYOREKI_NO As String               ' 病歴番号
    Public DEPT_CD As String               ' 診療科コード
    Public WARD_CD As String               ' 病棟コード
    Public DOCTOR_CD As String               ' 医師コード
    ''' <summary>
    ''' The admission flag and the discharge flag are separate Nullable values. Nothing here stops
    ''' both, or neither, from being set.
    ''' </summary>
    Public HSP_FLG As Nullable(Of Integer)              ' 入院ﾌﾗｸﾞ
    Public OUT_HSP_FLG As Nullable(Of Integer)              ' 退院ﾌﾗｸﾞ
    Public MAIN_DPM_FLG As Nullable(Of Integer)              ' 主科フラグ
    ''' <summary>
    ''' The postal code and the phone number are Strings, so leading zeros and separators survive
    ''' that an Integer would drop.
    ''' </summary>
    Public ZIP_CD As String               ' 郵便番号
    Public AREA_CD As String               ' 都道府県コード
    Public ADDRESS_NM As String               ' 住所
    Public TELNUMBER As String               ' 電話番号
    Public READMISSION_FLG As Nullable(Of Integer)              ' 再入院ﾌﾗｸﾞ
    Public HSP_AIM_CD As String               ' 入院目的コード
    Public HSP_FORM_CD As String               ' 入院形態コード
    Public INTRODUCED_CD As String               ' 紹介元コード
    Public INTRODUCED_NM As String               ' 紹介元名
    Public INTRODUCED_DOCTOR_NM As String               ' 紹介元医師名称
    Public INTRODUCED_REMARKS As String               ' 紹介元備考
    Public REFERENCE_CD As String               ' 参照元コード
    Public REFERENCE_NM As String               ' 参照元名
    Public REFERENCE_DOCTOR_NM As String               ' 参照元医師名称
    Public REFERENCE_REMARKS As String               ' 参照元備考
    Public START_CNL_CD As String               ' 入院経路
    ''' <summary>
    ''' These columns are named START_ and END_ here, while MTIHSP uses HSP_ and OUT_HSP_ for the
    ''' matching columns. Copying between the two records means mapping each name by hand.
    ''' </summary>
    Public START_DT As Nullable(Of Date)         ' 入院年月日
    Public START_TIME As String               ' 入院時刻
    Public START_AGE As Nullable(Of Integer)              ' 入院年齢
    Public START_MONTH_AGE As Nullable(Of Integer)              ' 入院月齢
    Public START_DAY_AGE As Nullable(Of Integer)              ' 入院日齢
    Public END_DT As Nullable(Of Date)         ' 退院年月日
    Public END_TIME As String               ' 退院時刻
    Public END_AGE As Nullable(Of Integer)              ' 退院年齢
    Public END_MONTH_AGE As Nullable(Of Integer)              ' 退院月齢
    Public END_DAY_AGE As Nullable(Of Integer)              ' 退院日齢
    ''' <summary>
    ''' As in MTIHSP, this is stored rather than derived from START_DT and END_DT.
    ''' </summary>
    Public HSP_DAYS As Nullable(Of Integer)              ' 在院日数
    Public END_CNL_CD As String               ' 退院経路
    Public END_OUTCOME_CD As String               ' 退院時転帰
    Public STATURE As Nullable(Of Double)               ' 身長
    Public WEIGHT As Nullable(Of Double)               ' 体重
    ''' <summary>
    ''' The three insurance codes are fixed, numbered String slots, and none of them is required to
    ''' be filled.
    ''' </summary>
    Public INSURANCE_CD1 As String               ' 保険種類コード（１）
    Public INSURANCE_CD2 As String               ' 保険種類コード（２）
    Public INSURANCE_CD3 As String               ' 保険種類コード（３）
    Public CURRENT_JOB_CD As String               ' 現職種コード
    Public FIRST_DIAGNOSIS_DT As Nullable(Of Date)         ' 初診年月日
    Public OTHER_DEPT_CHK As String               ' 使用他科の有無
    Public BLOOD_TRAN_CHK As String               ' 輸血の有無
    Public OPE_CHK As String               ' 手術チェック
    Public DPC_CD As String               ' ＤＰＣコード
    Public TOTAL_MED_COST As Nullable(Of Integer)              ' 総医療費
    ''' <summary>
    ''' Six numbered slots are followed by a separate OTHER_INFECTION string. The declarations fix
    ''' the slot count at six, and the allergy fields below follow the same pattern.
    ''' </summary>
    Public INFECTION1 As String               ' 感染源Ⅰ
    Public INFECTION2 As String               ' 感染源Ⅱ
    Public INFECTION3 As String               ' 感染源Ⅲ
    Public INFECTION4 As String               ' 感染源Ⅳ
    Public INFECTION5 As String               ' 感染源Ⅴ
    Public INFECTION6 As String               ' 感染源Ⅵ
    Public OTHER_INFECTION As String               ' その他の感染源
    Public ALLERGY1 As String               ' アレルギーⅠ
    Public ALLERGY2 As String               ' アレルギーⅡ
    Public ALLERGY3 As String               ' アレルギーⅢ
    Public ALLERGY4 As String               ' アレルギーⅣ
    Public ALLERGY5 As String               ' アレルギーⅤ
    Public ALLERGY6 As String               ' アレルギーⅥ
    Public OTHER_ALLERGY As String               ' その他のアレルギー
    Public LAST_OUT_HSP_DT As Nullable(Of Date)         ' 前入院退院年月日
    Public LAST_SELF_OTHER_HSP_DIV As String               ' 前入院自機他機
    Public COMMENT As String               ' コメント
    Public EXCLUDE_STATISTICS_FLG As Nullable(Of Integer)              ' 統計対象外フラグ
    Public REG_STATUS_CD As String               ' 登録状況
    Public REG_FINISHED_DT As Nullable(Of Date)         ' 登録完了年月日
    Public REG_PERSON_CD As String               ' 登録担当者コード
    ''' <summary>
    ''' The count fields are stored values. Nothing here recounts them from the disease, operation,
    ''' care or test records that share the same leading fields, so each keeps whatever value was
    ''' last assigned.
    ''' </summary>
    Public DISEASE_COUNT As Nullable(Of Integer)              ' 傷病数
    Public OPE_COUNT As Nullable(Of Integer)              ' 手術数
    Public CARE_COUNT As Nullable(Of Integer)              ' 看護処理数
    Public TEST_COUNT As Nullable(Of Integer)              ' 検査数
    Public ASST_ITM1_COUNT As Nullable(Of Integer)              ' 指導管理数
    Public ASST_ITM2_COUNT As Nullable(Of Integer)              ' リハビリテーション数
    Public CB_COUNT As Nullable(Of Integer)              ' 治療数
    Public EMERGENCY_COUNT As Nullable(Of Integer)              ' 救急処置数
    Public OTHER_DEPT_COUNT As Nullable(Of Integer)              ' 使用他科数
    Public MED_COST_COUNT As Nullable(Of Integer)              ' 調査対象項目数
    Public HOUSEHOLDER_NM As String               ' 世帯主氏名
    Public RELATION_CD As String               ' 続柄コード
    Public TAKE_AMBULANCE_CHK As String               ' 救急車使用
    Public PLAN_EMERGENCY_CD As String               ' 入院種別
    Public CLINICAL_TRIAL_CHK As String               ' 治験
    ''' <summary>
    ''' The registration count and the expected count are independent. No field or check relates one
    ''' to the other.
    ''' </summary>
    Public CNR_REG_COUNT As Nullable(Of Integer)              ' がん登録数
    Public CNR_REG_EXPECTED_COUNT As Nullable(Of Integer)              ' 登録予定数
    Public SAME_DISEASE_LAST_HSP_DT As Nullable(Of Date)         ' 同一疾病の前回入院年月日
    Public REMARKS As String               ' 備考
    Public HSP_INFECTION_CHK As String               ' 入院に関連する感染症
    Public DISEASE_READMISSION_FLG As Nullable(Of Integer)              ' 31日以内の再入院
    Public PATH_COUNT As Nullable(Of Integer)              ' 病理ｺﾒﾝﾄ数
    Public PAST_JOB_CD As String               ' 前職種コード
    Public LIVE_TOGETHER_STATE_CD As String               ' 同居状態コード
    Public INTRODUCTION_CHK As String               ' 紹介の有無
    Public TIME_OUT_FLG As Nullable(Of Integer)              ' 経過レコード削除フラグ
    Public DATA_CAPTURE_DT As Nullable(Of Date)         ' データ取込日
    Public NEW_REG_DT As Nullable(Of Date)         ' 新規登録日
    Public LASTUPDUSER_CD As String               ' 最終更新利用者
    Public LASTUPD_DT As Nullable(Of Date)         ' 最終更新日
End Class

''' <summary>
''' WARD_SERIAL_NO follows the three fields shared with MTICH, so several ward rows can carry the
''' same PATIENT_NO, HSP_HISTORY_NO and CH_NO and differ only by serial.
''' </summary>
Friend NotInheritable Class datMAX050F010_MTIWARD_Rec                    'MTIWARDﾃﾞｰﾀ集合格納場所
    Public PATIENT_NO As String               ' 患者番号
    Public HSP_HISTORY_NO As Nullable(Of Integer)              ' 入院履歴番号
    Public CH_NO As Nullable(Of Integer)
    Public WARD_SERIAL_NO As Nullable(Of Integer)              ' 病棟連番
    ''' <summary>
    ''' Nothing in this class limits how many ward rows for one stay may have this flag set.
    ''' </summary>
    Public MAIN_WARD_FLG As Nullable(Of Integer)              ' 主病棟フラグ
    Public WARD_CD As String               ' 病棟コード
    Public WARD_START_DT As Nullable(Of Date)         ' 病棟開始年月日
    Public WARD_END_DT As Nullable(Of Date)         ' 病棟終了年月日
    ''' <summary>
    ''' This is stored, not computed from WARD_START_DT and WARD_END_DT. Either date may be Nothing,
    ''' so any recomputation must handle that case.
    ''' </summary>
    Public WARD_DAYS As Nullable(Of Integer)              ' 病棟在棟日数
    Public LASTUPDUSER_CD As String               ' 最終更新利用者
    Public LASTUPD_DT As Nullable(Of Date)         ' 最終更新日
End Class

''' <summary>
''' DOCTOR_SERIAL_NO follows the shared three fields, so several doctor rows can belong to one MTICH
''' record.
''' </summary>
Friend NotInheritable Class datMAX050F010_MTIDOCTOR_Rec                 'MTIDOCTORﾃﾞｰﾀ集合格納場所
    Public PATIENT_NO As String               ' 患者番号
    Public HSP_HISTORY_NO As Nullable(Of Integer)              ' 入院履歴番号
    Public CH_NO As Nullable(Of Integer)
    Public DOCTOR_SERIAL_NO As Nullable(Of Integer)              ' 主治医連番
    Public MAIN_DOCTOR_FLG As Nullable(Of Integer)              ' 主治医フラグ
    ''' <summary>
    ''' DOCTOR_DIV is free text. Nothing here restricts it to a set of values or ties it to
    ''' MAIN_DOCTOR_FLG.
    ''' </summary>
    Public DOCTOR_DIV As String               ' 医師区分
    Public DOCTOR_CD As String               ' 医師コード
    ''' <summary>
    ''' Either attendance date may be Nothing. Nothing here checks that ATTEND_END_DT is not earlier
    ''' than ATTEND_START_DT.
    ''' </summary>
    Public ATTEND_START_DT As Nullable(Of Date)         ' 診療開始年月日
    Public ATTEND_END_DT As Nullable(Of Date)         ' 診療終了年月日
    Public LASTUPDUSER_CD As String               ' 最終更新利用者
    Public LASTUPD_DT As Nullable(Of Date)         ' 最終更新日
End Class

''' <summary>
''' Declares MED_COST01 to MED_COST45 with two-digit suffixes. Code that builds a field name from an
''' index must pad it, so index 7 becomes MED_COST07, and indexes above 45 have no field.
''' </summary>
Friend NotInheritable Class datMAX050F010_MTIMEDCOST_Rec                'MTIMEDCOSTﾃﾞｰﾀ集合格納場所
    Public PATIENT_NO As String               ' 患者番号
    Public HSP_HISTORY_NO As Nullable(Of Integer)              ' 入院履歴番号
    Public CH_NO As Nullable(Of Integer)
    ''' <summary>
    ''' In VB, adding Nullable(Of Integer) values yields Nothing if any operand is Nothing. For
    ''' example, 100 + Nothing + 50 gives Nothing, while summing each field's GetValueOrDefault
    ''' gives 150.
    ''' </summary>
    Public MED_COST01 As Nullable(Of Integer)              ' 医療費-1
    Public MED_COST02 As Nullable(Of Integer)              ' 医療費-2
    Public MED_COST03 As Nullable(Of Integer)              ' 医療費-3
    Public MED_COST04 As Nullable(Of Integer)              ' 医療費-4
    Public MED_COST05 As Nullable(Of Integer)              ' 医療費-5
    Public MED_COST06 As Nullable(Of Integer)              ' 医療費-6
    Public MED_COST07 As Nullable(Of Integer)              ' 医療費-7
    Public MED_COST08 As Nullable(Of Integer)              ' 医療費-8
    Public MED_COST09 As Nullable(Of Integer)              ' 医療費-9
    Public MED_COST10 As Nullable(Of Integer)              ' 医療費-10
    Public MED_COST11 As Nullable(Of Integer)              ' 医療費-11
    Public MED_COST12 As Nullable(Of Integer)              ' 医療費-12
    Public MED_COST13 As Nullable(Of Integer)              ' 医療費-13
    Public MED_COST14 As Nullable(Of Integer)              ' 医療費-14
    Public MED_COST15 As Nullable(Of Integer)              ' 医療費-15
    Public MED_COST16 As Nullable(Of Integer)              ' 医療費-16
    Public MED_COST17 As Nullable(Of Integer)              ' 医療費-17
    Public MED_COST18 As Nullable(Of Integer)              ' 医療費-18
    Public MED_COST19 As Nullable(Of Integer)              ' 医療費-19
    Public MED_COST20 As Nullable(Of Integer)              ' 医療費-20
    Public MED_COST21 As Nullable(Of Integer)              ' 医療費-21
    Public MED_COST22 As Nullable(Of Integer)              ' 医療費-22
    Public MED_COST23 As Nullable(Of Integer)              ' 医療費-23
    Public MED_COST24 As Nullable(Of Integer)              ' 医療費-24
    Public MED_COST25 As Nullable(Of Integer)              ' 医療費-25
    Public MED_COST26 As Nullable(Of Integer)              ' 医療費-26
    Public MED_COST27 As Nullable(Of Integer)              ' 医療費-27
    Public MED_COST28 As Nullable(Of Integer)              ' 医療費-28
    Public MED_COST29 As Nullable(Of Integer)              ' 医療費-29
    Public MED_COST30 As Nullable(Of Integer)              ' 医療費-30
    Public MED_COST31 As Nullable(Of Integer)              ' 医療費-31
    Public MED_COST32 As Nullable(Of Integer)              ' 医療費-32
    Public MED_COST33 As Nullable(Of Integer)              ' 医療費-33
    Public MED_COST34 As Nullable(Of Integer)              ' 医療費-34
    Public MED_COST35 As Nullable(Of Integer)              ' 医療費-35
    Public MED_COST36 As Nullable(Of Integer)              ' 医療費-36
    Public MED_COST37 As Nullable(Of Integer)              ' 医療費-37
    Public MED_COST38 As Nullable(Of Integer)              ' 医療費-38
    Public MED_COST39 As Nullable(Of Integer)              ' 医療費-39
    Public MED_COST40 As Nullable(Of Integer)              ' 医療費-40
    Public MED_COST41 As Nullable(Of Integer)              ' 医療費-41
    Public MED_COST42 As Nullable(Of Integer)              ' 医療費-42
    Public MED_COST43 As Nullable(Of Integer)              ' 医療費-43
    Public MED_COST44 As Nullable(Of Integer)              ' 医療費-44
    ''' <summary>
    ''' This is the last cost slot. Unlike MTIOTHERDEPT, this record goes on to carry
    ''' DATA_CAPTURE_DT and NEW_REG_DT.
    ''' </summary>
    Public MED_COST45 As Nullable(Of Integer)              ' 医療費-45
    Public DATA_CAPTURE_DT As Nullable(Of Date)         ' データ取込日
    Public NEW_REG_DT As Nullable(Of Date)         ' 新規登録日
    Public LASTUPDUSER_CD As String               ' 最終更新利用者
    Public LASTUPD_DT As Nullable(Of Date)         ' 最終更新日
End Class

''' <summary>
''' Holds fifty-two fixed slots after the shared three fields, and ends with only the last-update
''' pair, without DATA_CAPTURE_DT or NEW_REG_DT.
''' </summary>
Friend NotInheritable Class datMAX050F010_MTIOTHERDEPT_Rec                    'MTIOTHERDEPTﾃﾞｰﾀ集合格納場所
    Public PATIENT_NO As String               ' 患者番号
    Public HSP_HISTORY_NO As Nullable(Of Integer)              ' 入院履歴番号
    Public CH_NO As Nullable(Of Integer)
    ''' <summary>
    ''' Each slot is a Nullable(Of Integer), whereas DEPT_CD elsewhere is a String. Comparing the
    ''' two requires a conversion, and a code with leading zeros does not survive a round trip
    ''' through Integer.
    ''' </summary>
    Public OTHER_DEPT01 As Nullable(Of Integer)              ' 使用他科-1
    Public OTHER_DEPT02 As Nullable(Of Integer)              ' 使用他科-2
    Public OTHER_DEPT03 As Nullable(Of Integer)              ' 使用他科-3
    Public OTHER_DEPT04 As Nullable(Of Integer)              ' 使用他科-4
    Public OTHER_DEPT05 As Nullable(Of Integer)              ' 使用他科-5
    Public OTHER_DEPT06 As Nullable(Of Integer)              ' 使用他科-6
    Public OTHER_DEPT07 As Nullable(Of Integer)              ' 使用他科-7
    Public OTHER_DEPT08 As Nullable(Of Integer)              ' 使用他科-8
    Public OTHER_DEPT09 As Nullable(Of Integer)              ' 使用他科-9
    Public OTHER_DEPT10 As Nullable(Of Integer)              ' 使用他科-10
    Public OTHER_DEPT11 As Nullable(Of Integer)              ' 使用他科-11
    Public OTHER_DEPT12 As Nullable(Of Integer)              ' 使用他科-12
    Public OTHER_DEPT13 As Nullable(Of Integer)              ' 使用他科-13
    Public OTHER_DEPT14 As Nullable(Of Integer)              ' 使用他科-14
    Public OTHER_DEPT15 As Nullable(Of Integer)              ' 使用他科-15
    Public OTHER_DEPT16 As Nullable(Of Integer)              ' 使用他科-16
    Public OTHER_DEPT17 As Nullable(Of Integer)              ' 使用他科-17
    Public OTHER_DEPT18 As Nullable(Of Integer)              ' 使用他科-18
    Public OTHER_DEPT19 As Nullable(Of Integer)              ' 使用他科-19
    Public OTHER_DEPT20 As Nullable(Of Integer)              ' 使用他科-20
    Public OTHER_DEPT21 As Nullable(Of Integer)              ' 使用他科-21
    Public OTHER_DEPT22 As Nullable(Of Integer)              ' 使用他科-22
    Public OTHER_DEPT23 As Nullable(Of Integer)              ' 使用他科-23
    Public OTHER_DEPT24 As Nullable(Of Integer)              ' 使用他科-24
    Public OTHER_DEPT25 As Nullable(Of Integer)              ' 使用他科-25
    Public OTHER_DEPT26 As Nullable(Of Integer)              ' 使用他科-26
    Public OTHER_DEPT27 As Nullable(Of Integer)              ' 使用他科-27
    Public OTHER_DEPT28 As Nullable(Of Integer)              ' 使用他科-28
    Public OTHER_DEPT29 As Nullable(Of Integer)              ' 使用他科-29
    Public OTHER_DEPT30 As Nullable(Of Integer)              ' 使用他科-30
    Public OTHER_DEPT31 As Nullable(Of Integer)              ' 使用他科-31
    Public OTHER_DEPT32 As Nullable(Of Integer)              ' 使用他科-32
    Public OTHER_DEPT33 As Nullable(Of Integer)              ' 使用他科-33
    Public OTHER_DEPT34 As Nullable(Of Integer)              ' 使用他科-34
    Public OTHER_DEPT35 As Nullable(Of Integer)              ' 使用他科-35
    Public OTHER_DEPT36 As Nullable(Of Integer)              ' 使用他科-36
    Public OTHER_DEPT37 As Nullable(Of Integer)              ' 使用他科-37
    Public OTHER_DEPT38 As Nullable(Of Integer)              ' 使用他科-38
    Public OTHER_DEPT39 As Nullable(Of Integer)              ' 使用他科-39
    Public OTHER_DEPT40 As Nullable(Of Integer)              ' 使用他科-40
    Public OTHER_DEPT41 As Nullable(Of Integer)              ' 使用他科-41
    Public OTHER_DEPT42 As Nullable(Of Integer)              ' 使用他科-42
    Public OTHER_DEPT43 As Nullable(Of Integer)              ' 使用他科-43
    Public OTHER_DEPT44 As Nullable(Of Integer)              ' 使用他科-44
    Public OTHER_DEPT45 As Nullable(Of Integer)              ' 使用他科-45
    Public OTHER_DEPT46 As Nullable(Of Integer)              ' 使用他科-46
    Public OTHER_DEPT47 As Nullable(Of Integer)              ' 使用他科-47
    Public OTHER_DEPT48 As Nullable(Of Integer)              ' 使用他科-48
    Public OTHER_DEPT49 As Nullable(Of Integer)              ' 使用他科-49
    ''' <summary>
    ''' Index 52 maps to this field, and there is no field for 53. The separate OTHER_DEPT_COUNT in
    ''' MTICH is not tied to how many slots here hold values.
    ''' </summary>
    Public OTHER_DEPT50 As Nullable(Of Integer)              ' 使用他科-50
    Public OTHER_DEPT51 As Nullable(Of Integer)              ' 使用他科-51
    Public OTHER_DEPT52 As Nullable(Of Integer)              ' 使用他科-52
    Public LASTUPDUSER_CD As String               ' 最終更新利用者
    Public LASTUPD_DT As Nullable(Of Date)         ' 最終更新日
End Class

''' <summary>
''' Keyed by PATIENT_NO alone, with no HSP_HISTORY_NO or CH_NO, so it matches other records by
''' patient only, not by a particular stay. It has no DATA_CAPTURE_DT or NEW_REG_DT.
''' </summary>
Friend NotInheritable Class datMAX050F010_MTIDEATH_Rec                  'MTIDEATHﾃﾞｰﾀ集合格納場所
    Public PATIENT_NO As String               ' 患者番号
    ''' <summary>
    ''' As elsewhere, the date is a Nullable Date and the time a separate String. Nothing combines
    ''' them or checks the time's format.
    ''' </summary>
    Public DEATH_DT As Nullable(Of Date)         ' 死亡年月日
    Public DEATH_TIME As String               ' 死亡時刻
    Public DEATH_AGE As Nullable(Of Integer)              ' 死亡年齢
    Public DEATH_MONTH_AGE As Nullable(Of Integer)              ' 死亡月齢
    Public DEATH_DAY_AGE As Nullable(Of Integer)              ' 死亡日齢
    Public AUTOPSY_CHK As String               ' 病理解剖の有無
    Public AUTOPSY_NO As String               ' 検体番号
    Public DEATH_DIV As String               ' 死亡区分
    Public AFTER_OPE_DEATH_DIV As String               ' 術後死亡区分
    Public DEATH_LCT_CD As String               ' 死亡場所区分
    Public DEATH_LCT As String               ' 死亡場所
    ''' <summary>
    ''' Each cause of death is a code paired with its text, and the two are set independently.
    ''' Nothing here checks that the text agrees with the code.
    ''' </summary>
    Public DEATH_DISEASE1_CD As String               ' 死因コード(１)
    Public DEATH_DISEASE1 As String               ' 死因(１)
    Public DEATH_DISEASE2_CD As String               ' 死因コード(２)
    Public DEATH_DISEASE2 As String               ' 死因(２)
    Public DEATH_REMARKS As String               ' 備考
    Public LASTUPDUSER_CD As String               ' 最終更新利用者
    Public LASTUPD_DT As Nullable(Of Date)         ' 最終更新日
End Class

''' <summary>
''' DISEASE_SERIAL_NO follows the shared three fields. MTIOPE.SPT_DISEASE_SERIAL_NO has the same
''' Nullable(Of Integer) type, so the two can be compared directly.
''' </summary>
Friend NotInheritable Class datMAX050F010_MTIDISEASE_Rec                    'MTIDISEASEﾃﾞｰﾀ集合格納場所
    Public PATIENT_NO As String               ' 患者番号
    Public HSP_HISTORY_NO As Nullable(Of Integer)              ' 入院履歴番号
    Public CH_NO As Nullable(Of Integer)
    Public DISEASE_SERIAL_NO As Nullable(Of Integer)              ' 傷病連番
    ''' <summary>
    ''' Like the other flags, these are three-state Nullable(Of Integer) values. Nothing here limits
    ''' how many disease rows for one stay may have a flag set.
    ''' </summary>
    Public HSP_CHANCE_DISEASE_FLG As Nullable(Of Integer)              ' 入院の契機となった傷病
    Public DISEASE_MED_RES_FLG1 As Nullable(Of Integer)              ' 傷病別診療報酬請求(入院)
    Public DISEASE_MED_RES_FLG2 As Nullable(Of Integer)              ' 傷病別診療報酬請求(外来)
    Public DEATH_DISEASE_FLG As Nullable(Of Integer)              ' 死亡傷病フラグ
    Public DISEASE_DIV As String               ' 傷病区分
    Public DISEASE As String               ' 傷病
    ''' <summary>
    ''' The three dates are independent Nullable values. Nothing here orders DIAGNOSIS_DT, ONSET_DT
    ''' and END_DT relative to each other.
    ''' </summary>
    Public DIAGNOSIS_DT As Nullable(Of Date)         ' 診断年月日
    Public ONSET_DT As Nullable(Of Date)         ' 発病年月日
    Public END_DT As Nullable(Of Date)         ' 治療終了年月日
    ''' <summary>
    ''' ICD-10 codes begin with a letter, so they must be held as Strings. The ICD9 and grouping
    ''' codes below are also Strings, and their format is never checked here.
    ''' </summary>
    Public ICD10_CD As String               ' ICD10コード
    Public DISEASE_OUTCOME_CD As String               ' 傷病転帰コード
    Public PLURAL_GRP_CD As String               ' 重複分類群コード
    Public REMARKS1 As String               ' 備考1
    Public REMARKS2 As String               ' 備考2
    Public HSP_DISEASE_CD As String               ' 入院契機傷病コード
    Public ICD9_CD As String               ' ICD9コード
    Public CAUSE_GRP_CD As String               ' 死因分類群コード
    Public DEATH_CAUSE_FLG As Nullable(Of Integer)              ' 死因フラグ
    Public SPECIMEN_NO As String               ' 検体番号
    Public ICDO_FORM_CD As String               ' ICDO_FORM_CD
    Public ICDO_FORM_6DIGS_CD As String               ' ICDO_FORM(6桁)_CD
    Public L_GRP_CD As String               ' 大分類分類群コード
    Public M_GRP_CD As String               ' 中分類分類群コード
    Public S_GRP_CD As String               ' 小分類分類群コード
    Public GRP300_CD As String               ' 300分類分類群コード
    Public A_GRP_CD As String               ' A_GRP_CD
    Public B_GRP_CD As String               ' B_GRP_CD
    Public C_GRP_CD As String               ' C_GRP_CD
    Public DEATH_GRP_CD As String               ' 死因用分類群コード
    Public CAUSE_L_GRP_CD As String               ' CAUSE_L_GRP_CD
    Public CAUSE_DEATH_GRP_CD As String               ' CAUSE__DEATH_GRP_CD
    Public CAUSE_4GRP_PTN As String               ' CAUSE_4GRP_PTN
    Public CAUSE_4DIGS_CD As String               ' CAUSE_4DIGS_CD
    Public ICD9_L_GRP_CD As String               ' ICD9_L_GRP_CD
    Public ICD9_M_GRP_CD As String               ' ICD9_M_GRP_CD
    Public ICD9_ASST_GRP1_CD As String               ' ICD9_ASST_GRP1_CD
    Public ICD9_ASST_GRP2_CD As String               ' ICD9_ASST_GRP2_CD
    Public ICD9_ASST_GRP3_CD As String               ' ICD9_ASST_GRP3_CD
    Public DISEASE_MNG_DIV As String               ' DISEASE_MNG_DIV
    ''' <summary>
    ''' The management number is numeric, while its paired DISEASE_MNG_DIV is a String. Both must be
    ''' set together for the pair to mean anything, and nothing enforces that.
    ''' </summary>
    Public DISEASE_MNG_NO As Nullable(Of Integer)              ' DISEASE_MNG_NO
    Public HSP_DISEASE_FLG As Nullable(Of Integer)              ' 入院々契機用ｸﾞﾙｰﾌ°ｰﾀﾞ
    Public AFTER_HSP_DISEASE_FLG As Nullable(Of Integer)              ' 入院後発生用ｸﾞﾙｰﾌ°ｰﾀﾞ
    Public CNR_REG_STATUS_CD As String               ' がん登録状況コード
    Public CNR_REG_EXTRACT_DT As Nullable(Of Date)         ' がん登録抽出年月
    Public ICDO_MNG_DIV As String               ' 国際疾病分類腫瘍学管理区分
    Public ICDO_MNG_NO As Nullable(Of Integer)              ' 国際疾病分類腫瘍学管理番号
    Public ICDO_FORM_NM As String               ' 国際疾病分類腫瘍学区分名
    ''' <summary>
    ''' Two direct-death flags are declared side by side. Each is assigned on its own, and no code
    ''' here keeps them consistent.
    ''' </summary>
    Public DIRECT_DEATH_DISEASE_FLG As Nullable(Of Integer)              ' 直接死因傷病フラグ
    Public DIRECT_DEATH_CAUSE_FLG_V3 As Nullable(Of Integer)              ' 直接死因フラグ
    Public CAUSE_GRP_NM As String               ' 死因分類名
    Public CAUSE_4GRP_NM As String               ' ４分類名称
    Public DATA_CAPTURE_DT As Nullable(Of Date)         ' データ取込日
    Public NEW_REG_DT As Nullable(Of Date)         ' 新規登録日
    Public LASTUPDUSER_CD As String               ' 最終更新利用者
    Public LASTUPD_DT As Nullable(Of Date)         ' 最終更新日
End Class

''' <summary>
''' OPE_SERIAL_NO follows the shared three fields, and MTIOPEDOCTOR repeats all four, so doctor rows
''' for one operation match on that four-field prefix.
''' </summary>
Friend NotInheritable Class datMAX050F010_MTIOPE_Rec                    'MTIOPEﾃﾞｰﾀ集合格納場所
    Public PATIENT_NO As String               ' 患者番号
    Public HSP_HISTORY_NO As Nullable(Of Integer)              ' 入院履歴番号
    Public CH_NO As Nullable(Of Integer)
    Public OPE_SERIAL_NO As Nullable(Of Integer)              ' 手術連番
    Public OPE_DIV As String               ' 手術区分
    Public OPE_NM As String               ' 手術名
    Public OPE_DT As Nullable(Of Date)         ' 手術年月日
    Public OPE_TIME As String               ' 手術時刻
    ''' <summary>
    ''' The durations are Strings, so summing or comparing them means parsing first. Nothing here
    ''' fixes their format.
    ''' </summary>
    Public OPE_REQUIRED_TIME As String               ' 手術所用時間
    Public OPE_AGE As Nullable(Of Integer)              ' 手術年齢
    Public OPE_MONTH_AGE As Nullable(Of Integer)              ' 手術月齢
    Public OPE_DAY_AGE As Nullable(Of Integer)              ' 手術日齢
    Public ANESTHESIA_DIV1 As String               ' 麻酔 区分 (1)
    Public ANESTHESIA_TIME As String               ' 麻酔時間
    Public ANESTHESIA_DIV2 As String               ' 麻酔 区分 (2)
    Public ASST_DIV1 As String               ' 手当 区分 (1)
    Public ASST_DIV2 As String               ' 手当 区分 (2)
    Public REMARKS1 As String               ' 備考１
    ''' <summary>
    ''' Unlike REMARKS1 and MTIDISEASE.REMARKS2, this field is a Nullable(Of Double). A text remark
    ''' cannot be stored in it.
    ''' </summary>
    Public REMARKS2 As Nullable(Of Double)               ' 備考２
    ''' <summary>
    ''' Points to a disease row through the DISEASE_SERIAL_NO value shared with the same three
    ''' leading fields. Nothing here checks that such a row exists.
    ''' </summary>
    Public SPT_DISEASE_SERIAL_NO As Nullable(Of Integer)              ' 手術対象傷病連番
    Public ICD9CM_CD As String               ' 手術コード
    Public L_GRP_CD As String               ' 手術大分類分類群コード
    Public M_GRP_CD As String               ' 手術中分類分類群コード
    Public DIGS3_GRP_CD As String               ' 手術3桁分類分類群コード
    Public MNG_DIV As String               ' 管理区分
    Public MNG_NO As Nullable(Of Integer)              ' 管理番号
    Public OPE_COUNT_CD As String               ' 手術回数コード
    Public OPE_PART_CD As String               ' 手術対象部位コード
    Public END_DT As Nullable(Of Date)         ' 終了年月日
    Public END_TIME As String               ' 終了時刻
    Public SPT_DISEASE_NM As String               ' 対象傷病
    Public SPT_DISEASE_ICD10_CD As String               ' 対象傷病
    Public SPT_DISEASE_OUTCOME_CD As String
    Public SPT_DISEASE_MNG_DIV1 As String               ' 管理区分
    Public SPT_DISEASE_MNG_NO As Nullable(Of Integer)              ' 管理番号
    Public SCORE_CD As String               ' 点数ｺｰﾄ
    Public AFTER_OPE_DAYS As Nullable(Of Integer)              ' 術後日数
    Public AFTER_OPE_CMPC_CHK As String               ' 術後合併症
    Public HSP_OPE_CD As String               ' 入院契機手術コード
    Public PRE_OPE_DAYS As Nullable(Of Integer)              ' 術前日数
    Public PLAN_EMERGENCY_CD As String               ' 入院種別
    Public ASA_PS_GRP_CD As String               ' ASA_PS分類群コード
    Public TIME_OUT_FLG As Nullable(Of Integer)              ' 経過レコード削除フラグ
    ''' <summary>
    ''' Both volumes are whole Integers, so any fractional amount must be rounded before it is
    ''' assigned.
    ''' </summary>
    Public BLEEDING_VOLUME As Nullable(Of Integer)              ' 出血量
    Public BLOOD_TRAN_VOLUME As Nullable(Of Integer)              ' 輸血量
    Public DATA_CAPTURE_DT As Nullable(Of Date)         ' データ取込日
    Public NEW_REG_DT As Nullable(Of Date)         ' 新規登録日
    Public LASTUPDUSER_CD As String               ' 最終更新利用者
    Public LASTUPD_DT As Nullable(Of Date)         ' 最終更新日
End Class

''' <summary>
''' Opens with the same four fields as MTIOPE and adds OPE_DOCTOR_SERIAL_NO, so one operation can
''' list several doctors.
''' </summary>
Friend NotInheritable Class datMAX050F010_MTIOPEDOCTOR_Rec                    'MTIOPEDOCTORﾃﾞｰﾀ集合格納場所
    Public PATIENT_NO As String               ' 患者番号
    Public HSP_HISTORY_NO As Nullable(Of Integer)              ' 入院履歴番号
    Public CH_NO As Nullable(Of Integer)
    Public OPE_SERIAL_NO As Nullable(Of Integer)              ' 手術連番
    Public OPE_DOCTOR_SERIAL_NO As Nullable(Of Integer)              ' 手術関連医師連番
    Public OPE_DOCTOR_DIV As String               ' 手術関連医師区分
    Public DOCTOR_CD As String               ' 医師コード
    Public LASTUPDUSER_CD As String               ' 最終更新利用者
    Public LASTUPD_DT As Nullable(Of Date)         ' 最終更新日
End Class

''' <summary>
''' Laid out field for field like MTICARE, apart from the TEST_ prefix. The two classes share no
''' base type, though, so one routine can only handle both through Object or reflection.
''' </summary>
Friend NotInheritable Class datMAX050F010_MTITEST_Rec                    'MTITESTﾃﾞｰﾀ集合格納場所
    Public PATIENT_NO As String               ' 患者番号
    Public HSP_HISTORY_NO As Nullable(Of Integer)              ' 入院履歴番号
    Public CH_NO As Nullable(Of Integer)
    Public TEST_SERIAL_NO As Nullable(Of Integer)              ' 検査連番
    Public TEST_DIV As String               ' 区分
    Public TEST_NM As String               ' 検査名
    Public TEST_DT As Nullable(Of Date)         ' 年月日
    Public ASST_DIV As String               ' 手当区分
    Public REMARKS1 As String               ' 備考１
    ''' <summary>
    ''' As in MTIOPE, this second remark is numeric, not text.
    ''' </summary>
    Public REMARKS2 As Nullable(Of Double)               ' 備考２
    Public ICD9CM_CD As String               ' 検査コード
    Public L_GRP_CD As String               ' 検査大分類分類群コード
    Public M_GRP_CD As String               ' 検査中分類分類群コード
    Public DIGS3_GRP_CD As String               ' 検査3桁分類分類群コード
    Public MNG_DIV As String               ' 管理区分
    Public MNG_NO As Nullable(Of Integer)              ' 管理番号
    Public SCORE_CD As String               ' 点数ｺｰﾄﾞ
    Public HSP_OPE_CD As String               ' 入院契機検査コード
    Public DATA_CAPTURE_DT As Nullable(Of Date)         ' データ取込日
    Public NEW_REG_DT As Nullable(Of Date)         ' 新規登録日
    Public LASTUPDUSER_CD As String               ' 最終更新利用者
    Public LASTUPD_DT As Nullable(Of Date)         ' 最終更新日
End Class

''' <summary>
''' Mirrors MTITEST with CARE_ in place of TEST_, keeping the same numeric REMARKS2 and the same
''' grouping and scoring fields.
''' </summary>
Friend NotInheritable Class datMAX050F010_MTICARE_Rec                    'MTICAREﾃﾞｰﾀ集合格納場所
    Public PATIENT_NO As String               ' 患者番号
    Public HSP_HISTORY_NO As Nullable(Of Integer)              ' 入院履歴番号
    Public CH_NO As Nullable(Of Integer)
    Public CARE_SERIAL_NO As Nullable(Of Integer)              ' 看護処理連番
    Public CARE_DIV As String               ' 区分
    Public CARE_NM As String               ' 処理・治療名
    Public CARE_DT As Nullable(Of Date)         ' 年月日
    Public ASST_DIV As String               ' 手当区分
    Public REMARKS1 As String               ' 備考１
    Public REMARKS2 As Nullable(Of Double)               ' 備考２
    Public ICD9CM_CD As String               ' 看護処理コード
    Public L_GRP_CD As String               ' 看護処理大分類分類群コード
    Public M_GRP_CD As String               ' 看護処理中分類分類群コード
    Public DIGS3_GRP_CD As String               ' 看護処理3桁分類分類群コード
    Public MNG_DIV As String               ' 管理区分
    Public MNG_NO As Nullable(Of Integer)              ' 管理番号
    Public SCORE_CD As String               ' 点数ｺｰﾄﾞ
    Public HSP_OPE_CD As String               ' 入院契機手術コード
    Public DATA_CAPTURE_DT As Nullable(Of Date)         ' データ取込日
    Public NEW_REG_DT As Nullable(Of Date)         ' 新規登録日
    Public LASTUPDUSER_CD As String               ' 最終更新利用者
    ''' <summary>
    ''' Like the other last-update dates, this field is never set by the class, so the caller saving
    ''' the record must assign it.
    ''' </summary>
    Public LASTUPD_DT As Nullable(Of Date)         ' 最終更新日
End Class

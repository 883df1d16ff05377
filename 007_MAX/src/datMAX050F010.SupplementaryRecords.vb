' Declares ten sealed, assembly-internal record classes whose public fields carry checklist data
' for one patient admission: numbered assessment items, banks of generic text, number, date and
' combo values, emergency stay details, childbirth, newborn and stillbirth details, lent record
' items and lending entries, inspection results, and critical path entries. Every class opens with
' the same patient ID, admission count and checklist number, and some follow these with a serial
' number or item code. Every class closes with a last-updating user code and a last-update
' timestamp. None has constructors, properties or methods, so each field starts as Nothing and
' holds exactly what callers assign, and any conversion, validation or ordering of work happens
' outside these classes. Value-type fields are Nullable, so an unset value stays distinct from
' zero or Date.MinValue.
Imports System.Data.SqlClient

'-------------------------------------------------------------------------------
'
'　機能：入退院票　オーダー部一覧 用データレコード
'
'-------------------------------------------------------------------------------
Friend NotInheritable Class datMAX050F010_MTIASST1_Rec
    ''' <summary>患者ID</summary>
    Public PATIENT_NO As String
    ''' <summary>入院回数</summary>
    Public HSP_HISTORY_NO As Nullable(Of Integer)
    ''' <summary>チェックリスト番号</summary>
    Public CH_NO As Nullable(Of Integer)

    ''' <summary>
    ''' First of 132 assessment item fields, ASST_ITM001 to ASST_ITM132, all Integer?. The
    ''' three-digit padding makes the names sort in numeric order as text, so ASST_ITM010 follows
    ''' ASST_ITM009 rather than ASST_ITM001. This matters to any code that builds or orders these
    ''' names as strings.
    ''' </summary>
    Public ASST_ITM001 As Nullable(Of Integer)
    ''' <summary>
    ''' Each item is Nothing until set. Reading .Value while HasValue is False throws
    ''' InvalidOperationException. GetValueOrDefault() returns 0 instead, but that 0 then cannot be
    ''' told apart from a stored 0.
    ''' </summary>
    Public ASST_ITM002 As Nullable(Of Integer)
    Public ASST_ITM003 As Nullable(Of Integer)
    Public ASST_ITM004 As Nullable(Of Integer)
    Public ASST_ITM005 As Nullable(Of Integer)
    Public ASST_ITM006 As Nullable(Of Integer)
    Public ASST_ITM007 As Nullable(Of Integer)
    Public ASST_ITM008 As Nullable(Of Integer)
    Public ASST_ITM009 As Nullable(Of Integer)
    Public ASST_ITM010 As Nullable(Of Integer)
    ''' <summary>
    ''' Comparing an unset item with a number, as in ASST_ITM011 = 1, yields Nothing rather than
    ''' False, and an If statement takes the False branch on Nothing. So an unset item fails both =
    ''' and &lt;&gt; tests.
    ''' </summary>
    Public ASST_ITM011 As Nullable(Of Integer)
    Public ASST_ITM012 As Nullable(Of Integer)
    Public ASST_ITM013 As Nullable(Of Integer)
    Public ASST_ITM014 As Nullable(Of Integer)
    Public ASST_ITM015 As Nullable(Of Integer)
    Public ASST_ITM016 As Nullable(Of Integer)
    Public ASST_ITM017 As Nullable(Of Integer)
    Public ASST_ITM018 As Nullable(Of Integer)
    Public ASST_ITM019 As Nullable(Of Integer)
    Public ASST_ITM020 As Nullable(Of Integer)
    Public ASST_ITM021 As Nullable(Of Integer)
    Public ASST_ITM022 As Nullable(Of Integer)
    Public ASST_ITM023 As Nullable(Of Integer)
    Public ASST_ITM024 As Nullable(Of Integer)
    Public ASST_ITM025 As Nullable(Of Integer)
    Public ASST_ITM026 As Nullable(Of Integer)
    Public ASST_ITM027 As Nullable(Of Integer)
    Public ASST_ITM028 As Nullable(Of Integer)
    Public ASST_ITM029 As Nullable(Of Integer)
    Public ASST_ITM030 As Nullable(Of Integer)
    Public ASST_ITM031 As Nullable(Of Integer)
    Public ASST_ITM032 As Nullable(Of Integer)
    Public ASST_ITM033 As Nullable(Of Integer)
    Public ASST_ITM034 As Nullable(Of Integer)
    Public ASST_ITM035 As Nullable(Of Integer)
    Public ASST_ITM036 As Nullable(Of Integer)
    Public ASST_ITM037 As Nullable(Of Integer)
    Public ASST_ITM038 As Nullable(Of Integer)
    Public ASST_ITM039 As Nullable(Of Integer)
    Public ASST_ITM040 As Nullable(Of Integer)
    Public ASST_ITM041 As Nullable(Of Integer)
    Public ASST_ITM042 As Nullable(Of Integer)
    Public ASST_ITM043 As Nullable(Of Integer)
    Public ASST_ITM044 As Nullable(Of Integer)
    Public ASST_ITM045 As Nullable(Of Integer)
    Public ASST_ITM046 As Nullable(Of Integer)
    Public ASST_ITM047 As Nullable(Of Integer)
    Public ASST_ITM048 As Nullable(Of Integer)
    Public ASST_ITM049 As Nullable(Of Integer)
    ''' <summary>
    ''' Items are reachable only by name, because the class has no array or indexer. A loop over
    ''' items 1 to 132 has to go through reflection or an explicit mapping, and a mistyped generated
    ''' name such as ASST_ITM05 matches no field.
    ''' </summary>
    Public ASST_ITM050 As Nullable(Of Integer)
    Public ASST_ITM051 As Nullable(Of Integer)
    Public ASST_ITM052 As Nullable(Of Integer)
    Public ASST_ITM053 As Nullable(Of Integer)
    Public ASST_ITM054 As Nullable(Of Integer)
    Public ASST_ITM055 As Nullable(Of Integer)
    Public ASST_ITM056 As Nullable(Of Integer)
    Public ASST_ITM057 As Nullable(Of Integer)
    Public ASST_ITM058 As Nullable(Of Integer)
    Public ASST_ITM059 As Nullable(Of Integer)
    Public ASST_ITM060 As Nullable(Of Integer)
    Public ASST_ITM061 As Nullable(Of Integer)
    Public ASST_ITM062 As Nullable(Of Integer)
    Public ASST_ITM063 As Nullable(Of Integer)
    Public ASST_ITM064 As Nullable(Of Integer)
    Public ASST_ITM065 As Nullable(Of Integer)
    Public ASST_ITM066 As Nullable(Of Integer)
    Public ASST_ITM067 As Nullable(Of Integer)
    Public ASST_ITM068 As Nullable(Of Integer)
    Public ASST_ITM069 As Nullable(Of Integer)
    Public ASST_ITM070 As Nullable(Of Integer)
    Public ASST_ITM071 As Nullable(Of Integer)
    Public ASST_ITM072 As Nullable(Of Integer)
    Public ASST_ITM073 As Nullable(Of Integer)
    Public ASST_ITM074 As Nullable(Of Integer)
    Public ASST_ITM075 As Nullable(Of Integer)
    Public ASST_ITM076 As Nullable(Of Integer)
    Public ASST_ITM077 As Nullable(Of Integer)
    Public ASST_ITM078 As Nullable(Of Integer)
    Public ASST_ITM079 As Nullable(Of Integer)
    Public ASST_ITM080 As Nullable(Of Integer)
    Public ASST_ITM081 As Nullable(Of Integer)
    Public ASST_ITM082 As Nullable(Of Integer)
    Public ASST_ITM083 As Nullable(Of Integer)
    Public ASST_ITM084 As Nullable(Of Integer)
    Public ASST_ITM085 As Nullable(Of Integer)
    Public ASST_ITM086 As Nullable(Of Integer)
    Public ASST_ITM087 As Nullable(Of Integer)
    Public ASST_ITM088 As Nullable(Of Integer)
    Public ASST_ITM089 As Nullable(Of Integer)
    Public ASST_ITM090 As Nullable(Of Integer)
    Public ASST_ITM091 As Nullable(Of Integer)
    Public ASST_ITM092 As Nullable(Of Integer)
    Public ASST_ITM093 As Nullable(Of Integer)
    Public ASST_ITM094 As Nullable(Of Integer)
    Public ASST_ITM095 As Nullable(Of Integer)
    Public ASST_ITM096 As Nullable(Of Integer)
    Public ASST_ITM097 As Nullable(Of Integer)
    Public ASST_ITM098 As Nullable(Of Integer)
    Public ASST_ITM099 As Nullable(Of Integer)
    ''' <summary>
    ''' The three-digit width runs out only at ASST_ITM999, so all 132 items fit the pattern without
    ''' renaming earlier fields.
    ''' </summary>
    Public ASST_ITM100 As Nullable(Of Integer)
    Public ASST_ITM101 As Nullable(Of Integer)
    Public ASST_ITM102 As Nullable(Of Integer)
    Public ASST_ITM103 As Nullable(Of Integer)
    Public ASST_ITM104 As Nullable(Of Integer)
    Public ASST_ITM105 As Nullable(Of Integer)
    Public ASST_ITM106 As Nullable(Of Integer)
    Public ASST_ITM107 As Nullable(Of Integer)
    Public ASST_ITM108 As Nullable(Of Integer)
    Public ASST_ITM109 As Nullable(Of Integer)
    Public ASST_ITM110 As Nullable(Of Integer)
    Public ASST_ITM111 As Nullable(Of Integer)
    Public ASST_ITM112 As Nullable(Of Integer)
    Public ASST_ITM113 As Nullable(Of Integer)
    Public ASST_ITM114 As Nullable(Of Integer)
    Public ASST_ITM115 As Nullable(Of Integer)
    Public ASST_ITM116 As Nullable(Of Integer)
    Public ASST_ITM117 As Nullable(Of Integer)
    Public ASST_ITM118 As Nullable(Of Integer)
    Public ASST_ITM119 As Nullable(Of Integer)
    Public ASST_ITM120 As Nullable(Of Integer)
    Public ASST_ITM121 As Nullable(Of Integer)
    Public ASST_ITM122 As Nullable(Of Integer)
    Public ASST_ITM123 As Nullable(Of Integer)
    Public ASST_ITM124 As Nullable(Of Integer)
    Public ASST_ITM125 As Nullable(Of Integer)
    Public ASST_ITM126 As Nullable(Of Integer)
    Public ASST_ITM127 As Nullable(Of Integer)
    Public ASST_ITM128 As Nullable(Of Integer)
    Public ASST_ITM129 As Nullable(Of Integer)
    Public ASST_ITM130 As Nullable(Of Integer)
    Public ASST_ITM131 As Nullable(Of Integer)
    ''' <summary>
    ''' Last item. Extending the list means declaring ASST_ITM133 and onward here, because the set
    ''' of fields is fixed at compile time.
    ''' </summary>
    Public ASST_ITM132 As Nullable(Of Integer)

    ''' <summary>
    ''' Code of the user who last changed this record, held as String. Calling a member such as
    ''' Trim() on it while it is Nothing throws NullReferenceException.
    ''' </summary>
    Public LASTUPDUSER_CD As String
    ''' <summary>
    ''' Last-change timestamp. As Date? it can stay unset instead of defaulting to Date.MinValue the
    ''' way a plain Date field would, and when set it carries the time of day as well as the day.
    ''' </summary>
    Public LASTUPD_DT As Nullable(Of Date)
End Class

'-------------------------------------------------------------------------------
'
'　機能：入退院票　オーダー部一覧 用データレコード
'
'-------------------------------------------------------------------------------
Friend NotInheritable Class datMAX050F010_MTIASST2_Rec
    ''' <summary>患者ID</summary>
    Public PATIENT_NO As String
    ''' <summary>入院回数</summary>
    Public HSP_HISTORY_NO As Nullable(Of Integer)
    ''' <summary>チェックリスト番号</summary>
    Public CH_NO As Nullable(Of Integer)

    ''' <summary>
    ''' TEXT1 to TEXT12 open the first bank of generic values. This bank has 12 each of TEXT,
    ''' NUMBER, DATE and COMBO, 48 fields in all, laid out type by type.
    ''' </summary>
    Public TEXT1 As String
    Public TEXT2 As String
    Public TEXT3 As String
    Public TEXT4 As String
    Public TEXT5 As String
    Public TEXT6 As String
    Public TEXT7 As String
    Public TEXT8 As String
    Public TEXT9 As String
    Public TEXT10 As String
    Public TEXT11 As String
    Public TEXT12 As String
    ''' <summary>
    ''' NUMBER1 to NUMBER6 are Integer?, while NUMBER7 to NUMBER12 are Double?, so code walking
    ''' NUMBER1 to NUMBER12 must change type at 7. Converting 2.5 into one of these six with CInt
    ''' rounds half to even and stores 2.
    ''' </summary>
    Public NUMBER1 As Nullable(Of Integer)
    Public NUMBER2 As Nullable(Of Integer)
    Public NUMBER3 As Nullable(Of Integer)
    Public NUMBER4 As Nullable(Of Integer)
    Public NUMBER5 As Nullable(Of Integer)
    Public NUMBER6 As Nullable(Of Integer)
    ''' <summary>
    ''' From NUMBER7 the type is Double?, which keeps fractions in binary floating point. Because
    ''' 0.1 + 0.2 does not equal 0.3 exactly, compare these values with a tolerance rather than with
    ''' =.
    ''' </summary>
    Public NUMBER7 As Nullable(Of Double)
    Public NUMBER8 As Nullable(Of Double)
    Public NUMBER9 As Nullable(Of Double)
    Public NUMBER10 As Nullable(Of Double)
    Public NUMBER11 As Nullable(Of Double)
    Public NUMBER12 As Nullable(Of Double)
    ''' <summary>
    ''' DATE1 to DATE12 are Date?, which include a time of day. Two values on the same day at 09:00
    ''' and 15:00 compare unequal, so compare .Value.Date when only the day counts.
    ''' </summary>
    Public DATE1 As Nullable(Of Date)
    Public DATE2 As Nullable(Of Date)
    Public DATE3 As Nullable(Of Date)
    Public DATE4 As Nullable(Of Date)
    Public DATE5 As Nullable(Of Date)
    Public DATE6 As Nullable(Of Date)
    Public DATE7 As Nullable(Of Date)
    Public DATE8 As Nullable(Of Date)
    Public DATE9 As Nullable(Of Date)
    Public DATE10 As Nullable(Of Date)
    Public DATE11 As Nullable(Of Date)
    Public DATE12 As Nullable(Of Date)
    ''' <summary>
    ''' COMBO1 to COMBO12 are Strings, so a value such as "01" keeps its leading zero, where an
    ''' Integer field would store 1.
    ''' </summary>
    Public COMBO1 As String
    Public COMBO2 As String
    Public COMBO3 As String
    Public COMBO4 As String
    Public COMBO5 As String
    Public COMBO6 As String
    Public COMBO7 As String
    Public COMBO8 As String
    Public COMBO9 As String
    Public COMBO10 As String
    Public COMBO11 As String
    Public COMBO12 As String

    ''' <summary>
    ''' The second bank continues the numbering at TEXT13. It has 18 TEXT fields, TEXT13 to TEXT30,
    ''' against 12 in the first bank.
    ''' </summary>
    Public TEXT13 As String
    Public TEXT14 As String
    Public TEXT15 As String
    Public TEXT16 As String
    Public TEXT17 As String
    Public TEXT18 As String
    Public TEXT19 As String
    Public TEXT20 As String
    Public TEXT21 As String
    Public TEXT22 As String
    Public TEXT23 As String
    Public TEXT24 As String
    Public TEXT25 As String
    Public TEXT26 As String
    Public TEXT27 As String
    Public TEXT28 As String
    Public TEXT29 As String
    Public TEXT30 As String
    ''' <summary>
    ''' NUMBER13 to NUMBER21, nine fields, are Integer?, and NUMBER22 to NUMBER30, nine more, are
    ''' Double?. The type change therefore falls at 22 here, not at 7 as in the first bank.
    ''' </summary>
    Public NUMBER13 As Nullable(Of Integer)
    Public NUMBER14 As Nullable(Of Integer)
    Public NUMBER15 As Nullable(Of Integer)
    Public NUMBER16 As Nullable(Of Integer)
    Public NUMBER17 As Nullable(Of Integer)
    Public NUMBER18 As Nullable(Of Integer)
    Public NUMBER19 As Nullable(Of Integer)
    Public NUMBER20 As Nullable(Of Integer)
    Public NUMBER21 As Nullable(Of Integer)
    ''' <summary>
    ''' Double? runs from here through NUMBER30. The second bank has no DATE fields, so DATE stops
    ''' at DATE12 while TEXT and NUMBER run to 30.
    ''' </summary>
    Public NUMBER22 As Nullable(Of Double)
    Public NUMBER23 As Nullable(Of Double)
    Public NUMBER24 As Nullable(Of Double)
    Public NUMBER25 As Nullable(Of Double)
    Public NUMBER26 As Nullable(Of Double)
    Public NUMBER27 As Nullable(Of Double)
    Public NUMBER28 As Nullable(Of Double)
    Public NUMBER29 As Nullable(Of Double)
    Public NUMBER30 As Nullable(Of Double)
    ''' <summary>
    ''' COMBO13 to COMBO36 are 24 fields, twice the first bank's 12. Across both banks the record
    ''' holds 30 TEXT, 30 NUMBER, 12 DATE and 36 COMBO values, 108 in all.
    ''' </summary>
    Public COMBO13 As String
    Public COMBO14 As String
    Public COMBO15 As String
    Public COMBO16 As String
    Public COMBO17 As String
    Public COMBO18 As String
    Public COMBO19 As String
    Public COMBO20 As String
    Public COMBO21 As String
    Public COMBO22 As String
    Public COMBO23 As String
    Public COMBO24 As String
    Public COMBO25 As String
    Public COMBO26 As String
    Public COMBO27 As String
    Public COMBO28 As String
    Public COMBO29 As String
    Public COMBO30 As String
    Public COMBO31 As String
    Public COMBO32 As String
    Public COMBO33 As String
    Public COMBO34 As String
    Public COMBO35 As String
    ''' <summary>
    ''' Last COMBO field. The generic banks end here, and only the update pair follows.
    ''' </summary>
    Public COMBO36 As String

    ''' <summary>
    ''' User code of the last change. Like every field here, any code in the assembly can set it,
    ''' because the class is Friend and the field Public.
    ''' </summary>
    Public LASTUPDUSER_CD As String
    ''' <summary>
    ''' Calling GetValueOrDefault() on an unset timestamp gives Date.MinValue, which would then read
    ''' as a real but extremely old update time.
    ''' </summary>
    Public LASTUPD_DT As Nullable(Of Date)
End Class

'-------------------------------------------------------------------------------
'
'　機能：入退院票　オーダー部一覧 用データレコード
'
'-------------------------------------------------------------------------------
Friend NotInheritable Class datMAX050F010_MTIEMERGENCY_Rec
    ''' <summary>患者ID</summary>
    Public PATIENT_NO As String
    ''' <summary>入院回数</summary>
    Public HSP_HISTORY_NO As Nullable(Of Integer)
    ''' <summary>チェックリスト番号</summary>
    Public CH_NO As Nullable(Of Integer)
    ''' <summary>通番</summary>
    Public EMERGENCY_SERIAL_NO As Nullable(Of Integer)

    ''' <summary>搬入方法(コード)</summary>
    Public IN_METHOD_CD As String
    ''' <summary>搬出方法(コード)</summary>
    Public OUT_METHOD_CD As String
    ''' <summary>入院年月日</summary>
    Public ENTERING_DT As Nullable(Of Date)
    ''' <summary>入院時刻</summary>
    Public ENTERING_TIME As String
    ''' <summary>退院年月日</summary>
    Public LEAVING_DT As Nullable(Of Date)
    ''' <summary>退院時刻</summary>
    Public LEAVING_TIME As String
    ''' <summary>入院時年齢(年)</summary>
    Public ENTERING_AGE As Nullable(Of Integer)
    ''' <summary>入院時年齢(月)</summary>
    Public ENTERING_MONTH_AGE As Nullable(Of Integer)
    ''' <summary>入院時年齢(日)</summary>
    Public ENTERING_DAY_AGE As Nullable(Of Integer)
    ''' <summary>退院時年齢(年)</summary>
    Public LEAVING_AGE As Nullable(Of Integer)
    ''' <summary>退院時年齢(月)</summary>
    Public LEAVING_MONTH_AGE As Nullable(Of Integer)
    ''' <summary>退院時年齢(日)</summary>
    Public LEAVING_DAY_AGE As Nullable(Of Integer)
    ''' <summary>在室日数</summary>
    Public IN_ROOM_DAYS As Nullable(Of Integer)
    ''' <summary>重症度(コード)</summary>
    Public SEVERE_CD As String
    ''' <summary>医療必要時間(コード)</summary>
    Public MED_REQUIRED_TIME As String

    ''' <summary>
    ''' Nothing in this class updates LASTUPDUSER_CD or LASTUPD_DT when other fields change. Both
    ''' change only when a caller assigns them.
    ''' </summary>
    Public LASTUPDUSER_CD As String
    ''' <summary>
    ''' Date?, like the other dates in this emergency record, so an unset stamp shows as HasValue =
    ''' False rather than as a chosen placeholder date.
    ''' </summary>
    Public LASTUPD_DT As Nullable(Of Date)
End Class

'-------------------------------------------------------------------------------
'
'　機能：入退院票　オーダー部一覧 用データレコード
'
'-------------------------------------------------------------------------------
Friend NotInheritable Class datMAX050F010_MTICB_Rec
    ''' <summary>患者ID</summary>
    Public PATIENT_NO As String
    ''' <summary>入院回数</summary>
    Public HSP_HISTORY_NO As Nullable(Of Integer)
    ''' <summary>チェックリスト番号</summary>
    Public CH_NO As Nullable(Of Integer)

    ''' <summary>分娩年月日</summary>
    Public CB_DT As Nullable(Of Date)
    ''' <summary>分娩時年齢(年)</summary>
    Public CB_AGE As Nullable(Of Integer)
    ''' <summary>分娩時年齢(月)</summary>
    Public CB_MONTH_AGE As Nullable(Of Integer)
    ''' <summary>妊娠週数</summary>
    Public GESTATIONAL_WEEK_COUNT As Nullable(Of Integer)
    ''' <summary>妊娠日数</summary>
    Public GESTATIONAL_DAY_COUNT As Nullable(Of Integer)
    ''' <summary>出産年数</summary>
    Public CHD_COUNT As Nullable(Of Integer)
    ''' <summary>分娩区分１</summary>
    Public CB_DIV1 As String
    ''' <summary>分娩区分２</summary>
    Public CB_DIV2 As String
    ''' <summary>分娩区分３</summary>
    Public CB_DIV3 As String
    ''' <summary>分娩区分４</summary>
    Public CB_DIV4 As String
    ''' <summary>早産経妊回数</summary>
    Public PREMATURE_BIRTH As Nullable(Of Integer)
    ''' <summary>流産・死産経妊回数</summary>
    Public MISCARRIAGE As Nullable(Of Integer)
    ''' <summary>出血量</summary>
    Public BLEEDING_VOLUME As Nullable(Of Integer)
    ''' <summary>帝王切開術(コード)</summary>
    Public CAESAREAN_OPE_CD As String

    ''' <summary>母体疾患合併有chk</summary>
    Public CB_CHK1 As Nullable(Of Integer)
    ''' <summary>妊娠中母体体重chk</summary>
    Public CB_CHK2 As Nullable(Of Integer)
    ''' <summary>妊娠中母体経管栄養chk</summary>
    Public CB_CHK3 As Nullable(Of Integer)

    ''' <summary>
    ''' Free-text remarks. A String carries no length limit, so any bound on its size comes from
    ''' outside this record.
    ''' </summary>
    Public REMARKS As String

    ''' <summary>作成年月日</summary>
    Public DATA_CAPTURE_DT As Nullable(Of Date)
    ''' <summary>新規登録日</summary>
    Public NEW_REG_DT As Nullable(Of Date)

    ''' <summary>
    ''' Update user for this childbirth record. The record has three Date? stamps, DATA_CAPTURE_DT,
    ''' NEW_REG_DT and LASTUPD_DT, each set independently. Nothing orders them, so a LASTUPD_DT
    ''' earlier than NEW_REG_DT can be stored.
    ''' </summary>
    Public LASTUPDUSER_CD As String
    ''' <summary>
    ''' As with every Nullable here, assigning Nothing clears the value rather than setting
    ''' Date.MinValue, so a reset record keeps HasValue = False.
    ''' </summary>
    Public LASTUPD_DT As Nullable(Of Date)
End Class

'-------------------------------------------------------------------------------
'
'　機能：入退院票　オーダー部一覧 用データレコード
'
'-------------------------------------------------------------------------------
Friend NotInheritable Class datMAX050F010_MTICBCHILD_Rec
    ''' <summary>患者ID</summary>
    Public PATIENT_NO As String
    ''' <summary>入院回数</summary>
    Public HSP_HISTORY_NO As Nullable(Of Integer)
    ''' <summary>チェックリスト番号</summary>
    Public CH_NO As Nullable(Of Integer)
    ''' <summary>分娩通番</summary>
    Public CB_SERIAL_NO As Nullable(Of Integer)

    ''' <summary>出生性別(コード)</summary>
    Public GENDER_CD As String
    '''  <summary>出生時身長</summary>
    Public NEWBORN_STATURE As Nullable(Of Double)
    ''' <summary>出生時体重</summary>
    Public NEWBORN_WEIGHT As Nullable(Of Integer)
    ''' <summary>アプガースコア1分後(コード)</summary>
    Public APGARSCORE_1MIN As String
    ''' <summary>アプガースコア5分後(コード)</summary>
    Public APGARSCORE_5MIN As String
    ''' <summary>低体重</summary>
    Public IMMATURE As Nullable(Of Integer)
    ''' <summary>奇形</summary>
    Public DEFORMITY As Nullable(Of Integer)
    ''' <summary>死産</summary>
    Public STILLBIRTH As Nullable(Of Integer)

    ''' <summary>分娩形態１</summary>
    Public CB_PTN1 As String
    ''' <summary>分娩形態２</summary>
    Public CB_PTN2 As String
    ''' <summary>分娩形態３</summary>
    Public CB_PTN3 As String
    ''' <summary>分娩形態４</summary>
    Public CB_PTN4 As String

    ''' <summary>出生番号</summary>
    Public NEWBORN_NO As String

    ''' <summary>出生日</summary>
    Public CHD_CB_DT As Nullable(Of Date)
    ''' <summary>時刻</summary>
    Public CHD_CB_TIME As String
    ''' <summary>血液型(コード)</summary>
    Public CHD_BLOODTYPE_CD As String
    ''' <summary>Rh(コード)</summary>
    Public CHD_RH_CD As String
    ''' <summary>患者ID</summary>
    Public CHD_PATIENT_NO As String
    ''' <summary>備考</summary>
    Public CHD_REMARKS As String
    ''' <summary>ChkBox1</summary>
    Public CHD_CB_CHK1 As Nullable(Of Integer)
    ''' <summary>ChkBox2</summary>
    Public CHD_CB_CHK2 As Nullable(Of Integer)
    ''' <summary>ChkBox3</summary>
    Public CHD_CB_CHK3 As Nullable(Of Integer)
    ''' <summary>ChkBox4</summary>
    Public CHD_CB_CHK4 As Nullable(Of Integer)
    ''' <summary>ChkBox5</summary>
    Public CHD_CB_CHK5 As Nullable(Of Integer)

    ''' <summary>
    ''' Update user for this newborn record. CHD_PATIENT_NO above is a separate String from
    ''' PATIENT_NO at the top, so the record can carry two patient IDs, and nothing here checks that
    ''' they differ.
    ''' </summary>
    Public LASTUPDUSER_CD As String
    ''' <summary>
    ''' Time of last change to the newborn record. CHD_CB_DT and CHD_CB_TIME above split one moment
    ''' into a Date? and a String, whereas this single field holds both day and time.
    ''' </summary>
    Public LASTUPD_DT As Nullable(Of Date)
End Class

'-------------------------------------------------------------------------------
'
'　機能：入退院票　オーダー部一覧 用データレコード
'
'-------------------------------------------------------------------------------
Friend NotInheritable Class datMAX050F010_MTICBCHILDSB_Rec
    ''' <summary>患者ID</summary>
    Public PATIENT_NO As String
    ''' <summary>入院回数</summary>
    Public HSP_HISTORY_NO As Nullable(Of Integer)
    ''' <summary>チェックリスト番号</summary>
    Public CH_NO As Nullable(Of Integer)
    ''' <summary>分娩通番</summary>
    Public CB_SERIAL_NO As Nullable(Of Integer)
    ''' <summary>死産番号</summary>
    Public SB_NO As String

    ''' <summary>死産日</summary>
    Public SB_DT As Nullable(Of Date)
    ''' <summary>時刻</summary>
    Public SB_TIME As String
    ''' <summary>週数</summary>
    Public WEEK_COUNT As Nullable(Of Integer)
    ''' <summary>娩出形式</summary>
    Public SB_LCT As String
    ''' <summary>剖検チェック</summary>
    Public AUTOPSY_CHK As String
    ''' <summary>剖検番号</summary>
    Public AUTOPSY_NO As String
    ''' <summary>人工妊娠中絶チェック</summary>
    Public INDUCED_ABORTION_CHK As String
    ''' <summary>母体合併症チェック</summary>
    Public MOTHER_CMPC_CHK As String
    ''' <summary>備考</summary>
    Public REMARKS As String

    ''' <summary>
    ''' Update user for this stillbirth record. Its check fields AUTOPSY_CHK, INDUCED_ABORTION_CHK
    ''' and MOTHER_CMPC_CHK are Strings, while the childbirth and newborn records keep their check
    ''' fields as Integer?, so code shared between these records must convert.
    ''' </summary>
    Public LASTUPDUSER_CD As String
    ''' <summary>
    ''' Last-change time. SB_NO above is a String, unlike the Integer? serial numbers, so "1" and
    ''' "01" count as different values in any comparison.
    ''' </summary>
    Public LASTUPD_DT As Nullable(Of Date)
End Class

'-------------------------------------------------------------------------------
'
'　機能：入退院票　オーダー部一覧 用データレコード
'
'-------------------------------------------------------------------------------
Friend NotInheritable Class datMAX050F010_MTILENDITM_Rec
    ''' <summary>患者ID</summary>
    Public PATIENT_NO As String
    ''' <summary>入院回数</summary>
    Public HSP_HISTORY_NO As Nullable(Of Integer)
    ''' <summary>チェックリスト番号</summary>
    Public CH_NO As Nullable(Of Integer)

    ''' <summary>記録本数</summary>
    Public RECORD_COUNT As Nullable(Of Integer)
    ''' <summary>記録受領日</summary>
    Public RECORD_RECEIPT_DT As Nullable(Of Date)
    ''' <summary>記録入庫担当者(コード)</summary>
    Public RECORD_RECIPIENT_CD As String
    ''' <summary>記録運搬担当者(コード)</summary>
    Public RECORD_KEEPLCT_CD As String
    ''' <summary>記録作成状況(コード)</summary>
    Public RECORD_ARG_STATUS_CD As String
    ''' <summary>記録後処理状況(コード)</summary>
    Public RECORD_MNGSTATUS_CD As String

    ''' <summary>退院サマリー本数</summary>
    Public SUMMARY_COUNT As Nullable(Of Integer)
    ''' <summary>退院サマリー受領日</summary>
    Public SUMMARY_RECEIPT_DT As Nullable(Of Date)
    ''' <summary>退院サマリー運搬担当者(コード)</summary>
    Public SUMMARY_KEEPLCT_CD As String
    ''' <summary>退院サマリー作成者(コード)</summary>
    Public SUMMARY_MAKER_CD As String
    ''' <summary>退院サマリー後処理状況(コード)</summary>
    Public SUMMARY_MNGSTATUS_CD As String

    ''' <summary>その他貸出本数１</summary>
    Public OTHER1_COUNT As Nullable(Of Integer)
    ''' <summary>その他返却日１</summary>
    Public OTHER1_RECEIPT_DT As Nullable(Of Date)
    ''' <summary>その他返却担当者(コード)１</summary>
    Public OTHER1_KEEPLCT_CD As String
    ''' <summary>その他後処理状況(コード)１</summary>
    Public OTHER1_MNGSTATUS_CD As String
    ''' <summary>その他貸出本数２</summary>
    Public OTHER2_COUNT As Nullable(Of Integer)
    ''' <summary>その他返却日２</summary>
    Public OTHER2_RECEIPT_DT As Nullable(Of Date)
    ''' <summary>その他返却担当者(コード)２</summary>
    Public OTHER2_KEEPLCT_CD As String
    ''' <summary>その他後処理状況(コード)２</summary>
    Public OTHER2_MNGSTATUS_CD As String
    ''' <summary>その他貸出本数３</summary>
    Public OTHER3_COUNT As Nullable(Of Integer)
    ''' <summary>その他返却日３</summary>
    Public OTHER3_RECEIPT_DT As Nullable(Of Date)
    ''' <summary>その他返却担当者(コード)３</summary>
    Public OTHER3_KEEPLCT_CD As String
    ''' <summary>その他後処理状況(コード)３</summary>
    Public OTHER3_MNGSTATUS_CD As String

    ''' <summary>退院サマリー承認日</summary>
    Public SUMMARY_APPROVAL_DT As Nullable(Of Date)

    ''' <summary>
    ''' Update user for this lent-item summary. The three OTHER groups above repeat count, date,
    ''' code and status in fixed slots 1 to 3, so a fourth kind of item needs new fields.
    ''' </summary>
    Public LASTUPDUSER_CD As String
    ''' <summary>
    ''' Last-change time. RECORD_COUNT, SUMMARY_COUNT and OTHER1_COUNT to OTHER3_COUNT are Integer?,
    ''' so an unset count is Nothing, not 0. Adding an unset count with + makes the whole sum
    ''' Nothing unless each term goes through GetValueOrDefault or a HasValue check.
    ''' </summary>
    Public LASTUPD_DT As Nullable(Of Date)
End Class

'-------------------------------------------------------------------------------
'
'　機能：入退院票　オーダー部一覧 用データレコード
'
'-------------------------------------------------------------------------------
Friend NotInheritable Class datMAX050F010_MTILEND_Rec
    ''' <summary>患者ID</summary>
    Public PATIENT_NO As String
    ''' <summary>入院回数</summary>
    Public HSP_HISTORY_NO As Nullable(Of Integer)
    ''' <summary>チェックリスト番号</summary>
    Public CH_NO As Nullable(Of Integer)
    ''' <summary>貸し出し物品コード</summary>
    Public LENDITEM_CD As String
    ''' <summary>通番</summary>
    Public LENDSERIAL_NO As Nullable(Of Integer)

    ''' <summary>
    ''' SLIP_CD and LENDAIM_CD follow the identifying fields LENDITEM_CD and LENDSERIAL_NO. All of
    ''' these are plain fields, so nothing here checks that LENDSERIAL_NO is unique for a given
    ''' item.
    ''' </summary>
    Public SLIP_CD As String
    Public LENDAIM_CD As String
    ''' <summary>媒体コード</summary>
    Public LCT_CD As String
    ''' <summary>発行日</summary>
    Public ISSUE_DT As Nullable(Of Date)
    ''' <summary>返却予定日</summary>
    Public EXPECTBACK_DT As Nullable(Of Date)
    ''' <summary>返却催促日</summary>
    Public URGEDBACK_DT As Nullable(Of Date)
    ''' <summary>返却日</summary>
    Public BACK_DT As Nullable(Of Date)
    ''' <summary>借り手種類</summary>
    Public BORROWER_DIV As String
    ''' <summary>借り手コード</summary>
    Public BORROWER_CD As String
    ''' <summary>借り手氏名</summary>
    Public BORROWER_NM As String
    ''' <summary>預かり手種類</summary>
    Public TAKER_DIV As String
    ''' <summary>預かり手コード</summary>
    Public TAKER_CD As String
    ''' <summary>
    ''' TAKER_NM sits beside TAKER_CD as a separate String. Nothing in the class ties the two, so
    ''' changing one leaves the other as it was and they can disagree.
    ''' </summary>
    Public TAKER_NM As String
    ''' <summary>
    ''' LENDCLERK_CD and BACKCLERK_CD are separate Strings. The clerk at lending and the clerk at
    ''' return can therefore differ, and either can be Nothing.
    ''' </summary>
    Public LENDCLERK_CD As String
    Public BACKCLERK_CD As String
    ''' <summary>備考</summary>
    Public REMARKS As String
    ''' <summary>院内院外区分</summary>
    Public IN_OUT_HSP_DIV As String

    ''' <summary>
    ''' Update user for this lending entry. ISSUE_DT, EXPECTBACK_DT, URGEDBACK_DT and BACK_DT above
    ''' are independent Date? fields, so nothing here requires BACK_DT to fall after ISSUE_DT.
    ''' </summary>
    Public LASTUPDUSER_CD As String
    ''' <summary>
    ''' Last-change time. An unset BACK_DT has HasValue = False rather than holding a placeholder
    ''' date, so test HasValue before reading it.
    ''' </summary>
    Public LASTUPD_DT As Nullable(Of Date)
End Class

'-------------------------------------------------------------------------------
'
'　機能：入退院票　オーダー部一覧 用データレコード
'
'-------------------------------------------------------------------------------
Friend NotInheritable Class datMAX050F010_MTIINSPECT_Rec
    ''' <summary>患者ID</summary>
    Public PATIENT_NO As String
    ''' <summary>入院回数</summary>
    Public HSP_HISTORY_NO As Nullable(Of Integer)
    ''' <summary>チェックリスト番号</summary>
    Public CH_NO As Nullable(Of Integer)

    ''' <summary>検診修正_検診時期1</summary>
    Public INSPECT1_DT As Nullable(Of Date)
    ''' <summary>検診修正_検診時期2</summary>
    Public INSPECT2_DT As Nullable(Of Date)
    ''' <summary>検診修正_検診時期3</summary>
    Public INSPECT3_DT As Nullable(Of Date)

    ''' <summary>検診項目001_post○</summary>
    Public INSPECT001_1 As String
    ''' <summary>検診項目001_temp□</summary>
    Public INSPECT001_2 As String
    ''' <summary>検診項目001_temp修正post■</summary>
    Public INSPECT001_3 As String
    ''' <summary>検診医師001コード</summary>
    Public DOCTOR001_CD As String

    ''' <summary>検診項目002_post○</summary>
    Public INSPECT002_1 As String
    ''' <summary>検診項目002_temp□</summary>
    Public INSPECT002_2 As String
    ''' <summary>検診項目002_temp修正post■</summary>
    Public INSPECT002_3 As String
    ''' <summary>検診医師002コード</summary>
    Public DOCTOR002_CD As String

    ''' <summary>検診項目003_post○</summary>
    Public INSPECT003_1 As String
    ''' <summary>検診項目003_temp□</summary>
    Public INSPECT003_2 As String
    ''' <summary>検診項目003_temp修正post■</summary>
    Public INSPECT003_3 As String
    ''' <summary>検診医師003コード</summary>
    Public DOCTOR003_CD As String

    ''' <summary>検診項目004_post○</summary>
    Public INSPECT004_1 As String
    ''' <summary>検診項目004_temp□</summary>
    Public INSPECT004_2 As String
    ''' <summary>検診項目004_temp修正post■</summary>
    Public INSPECT004_3 As String
    ''' <summary>検診医師004コード</summary>
    Public DOCTOR004_CD As String

    ''' <summary>検診項目005_post○</summary>
    Public INSPECT005_1 As String
    ''' <summary>検診項目005_temp□</summary>
    Public INSPECT005_2 As String
    ''' <summary>検診項目005_temp修正post■</summary>
    Public INSPECT005_3 As String
    ''' <summary>検診医師005コード</summary>
    Public DOCTOR005_CD As String

    ''' <summary>検診項目006_post○</summary>
    Public INSPECT006_1 As String
    ''' <summary>検診項目006_temp□</summary>
    Public INSPECT006_2 As String
    ''' <summary>検診項目006_temp修正post■</summary>
    Public INSPECT006_3 As String
    ''' <summary>検診医師006コード</summary>
    Public DOCTOR006_CD As String

    ''' <summary>検診項目007_post○</summary>
    Public INSPECT007_1 As String
    ''' <summary>検診項目007_temp□</summary>
    Public INSPECT007_2 As String
    ''' <summary>検診項目007_temp修正post■</summary>
    Public INSPECT007_3 As String
    ''' <summary>検診医師007コード</summary>
    Public DOCTOR007_CD As String

    ''' <summary>検診項目008_post○</summary>
    Public INSPECT008_1 As String
    ''' <summary>検診項目008_temp□</summary>
    Public INSPECT008_2 As String
    ''' <summary>検診項目008_temp修正post■</summary>
    Public INSPECT008_3 As String
    ''' <summary>検診医師008コード</summary>
    Public DOCTOR008_CD As String

    ''' <summary>検診項目009_post○</summary>
    Public INSPECT009_1 As String
    ''' <summary>検診項目009_temp□</summary>
    Public INSPECT009_2 As String
    ''' <summary>検診項目009_temp修正post■</summary>
    Public INSPECT009_3 As String
    ''' <summary>検診医師009コード</summary>
    Public DOCTOR009_CD As String

    ''' <summary>検診項目010_post○</summary>
    Public INSPECT010_1 As String
    ''' <summary>検診項目010_temp□</summary>
    Public INSPECT010_2 As String
    ''' <summary>検診項目010_temp修正post■</summary>
    Public INSPECT010_3 As String
    ''' <summary>検診医師010コード</summary>
    Public DOCTOR010_CD As String

    ''' <summary>検診項目011_post○</summary>
    Public INSPECT011_1 As String
    ''' <summary>検診項目011_temp□</summary>
    Public INSPECT011_2 As String
    ''' <summary>検診項目011_temp修正post■</summary>
    Public INSPECT011_3 As String
    ''' <summary>検診医師011コード</summary>
    Public DOCTOR011_CD As String

    ''' <summary>検診項目012_post○</summary>
    Public INSPECT012_1 As String
    ''' <summary>検診項目012_temp□</summary>
    Public INSPECT012_2 As String
    ''' <summary>検診項目012_temp修正post■</summary>
    Public INSPECT012_3 As String
    ''' <summary>検診医師012コード</summary>
    Public DOCTOR012_CD As String

    ''' <summary>検診項目013_post○</summary>
    Public INSPECT013_1 As String
    ''' <summary>検診項目013_temp□</summary>
    Public INSPECT013_2 As String
    ''' <summary>検診項目013_temp修正post■</summary>
    Public INSPECT013_3 As String
    ''' <summary>検診医師013コード</summary>
    Public DOCTOR013_CD As String

    ''' <summary>検診項目014_post○</summary>
    Public INSPECT014_1 As String
    ''' <summary>検診項目014_temp□</summary>
    Public INSPECT014_2 As String
    ''' <summary>検診項目014_temp修正post■</summary>
    Public INSPECT014_3 As String
    ''' <summary>検診医師014コード</summary>
    Public DOCTOR014_CD As String

    ''' <summary>検診項目015_post○</summary>
    Public INSPECT015_1 As String
    ''' <summary>検診項目015_temp□</summary>
    Public INSPECT015_2 As String
    ''' <summary>検診項目015_temp修正post■</summary>
    Public INSPECT015_3 As String
    ''' <summary>検診医師015コード</summary>
    Public DOCTOR015_CD As String

    ''' <summary>検診項目016_post○</summary>
    Public INSPECT016_1 As String
    ''' <summary>検診項目016_temp□</summary>
    Public INSPECT016_2 As String
    ''' <summary>検診項目016_temp修正post■</summary>
    Public INSPECT016_3 As String
    ''' <summary>検診医師016コード</summary>
    Public DOCTOR016_CD As String

    ''' <summary>検診項目017_post○</summary>
    Public INSPECT017_1 As String
    ''' <summary>検診項目017_temp□</summary>
    Public INSPECT017_2 As String
    ''' <summary>検診項目017_temp修正post■</summary>
    Public INSPECT017_3 As String
    ''' <summary>検診医師017コード</summary>
    Public DOCTOR017_CD As String

    ''' <summary>検診項目018_post○</summary>
    Public INSPECT018_1 As String
    ''' <summary>検診項目018_temp□</summary>
    Public INSPECT018_2 As String
    ''' <summary>検診項目018_temp修正post■</summary>
    Public INSPECT018_3 As String
    ''' <summary>検診医師018コード</summary>
    Public DOCTOR018_CD As String

    ''' <summary>検診項目019_post○</summary>
    Public INSPECT019_1 As String
    ''' <summary>検診項目019_temp□</summary>
    Public INSPECT019_2 As String
    ''' <summary>検診項目019_temp修正post■</summary>
    Public INSPECT019_3 As String
    ''' <summary>検診医師019コード</summary>
    Public DOCTOR019_CD As String

    ''' <summary>検診項目020_post○</summary>
    Public INSPECT020_1 As String
    ''' <summary>検診項目020_temp□</summary>
    Public INSPECT020_2 As String
    ''' <summary>検診項目020_temp修正post■</summary>
    Public INSPECT020_3 As String
    ''' <summary>検診医師020コード</summary>
    Public DOCTOR020_CD As String

    ''' <summary>検診項目021_post○</summary>
    Public INSPECT021_1 As String
    ''' <summary>検診項目021_temp□</summary>
    Public INSPECT021_2 As String
    ''' <summary>検診項目021_temp修正post■</summary>
    Public INSPECT021_3 As String
    ''' <summary>検診医師021コード</summary>
    Public DOCTOR021_CD As String

    ''' <summary>検診項目022_post○</summary>
    Public INSPECT022_1 As String
    ''' <summary>検診項目022_temp□</summary>
    Public INSPECT022_2 As String
    ''' <summary>検診項目022_temp修正post■</summary>
    Public INSPECT022_3 As String
    ''' <summary>検診医師022コード</summary>
    Public DOCTOR022_CD As String

    ''' <summary>検診項目023_post○</summary>
    Public INSPECT023_1 As String
    ''' <summary>検診項目023_temp□</summary>
    Public INSPECT023_2 As String
    ''' <summary>検診項目023_temp修正post■</summary>
    Public INSPECT023_3 As String
    ''' <summary>検診医師023コード</summary>
    Public DOCTOR023_CD As String

    ''' <summary>検診項目024_post○</summary>
    Public INSPECT024_1 As String
    ''' <summary>検診項目024_temp□</summary>
    Public INSPECT024_2 As String
    ''' <summary>検診項目024_temp修正post■</summary>
    Public INSPECT024_3 As String
    ''' <summary>検診医師024コード</summary>
    Public DOCTOR024_CD As String

    ''' <summary>検診項目025_post○</summary>
    Public INSPECT025_1 As String
    ''' <summary>検診項目025_temp□</summary>
    Public INSPECT025_2 As String
    ''' <summary>検診項目025_temp修正post■</summary>
    Public INSPECT025_3 As String
    ''' <summary>検診医師025コード</summary>
    Public DOCTOR025_CD As String

    ''' <summary>検診項目026_post○</summary>
    Public INSPECT026_1 As String
    ''' <summary>検診項目026_temp□</summary>
    Public INSPECT026_2 As String
    ''' <summary>検診項目026_temp修正post■</summary>
    Public INSPECT026_3 As String
    ''' <summary>検診医師026コード</summary>
    Public DOCTOR026_CD As String

    ''' <summary>検診項目027_post○</summary>
    Public INSPECT027_1 As String
    ''' <summary>検診項目027_temp□</summary>
    Public INSPECT027_2 As String
    ''' <summary>検診項目027_temp修正post■</summary>
    Public INSPECT027_3 As String
    ''' <summary>検診医師027コード</summary>
    Public DOCTOR027_CD As String

    ''' <summary>検診項目028_post○</summary>
    Public INSPECT028_1 As String
    ''' <summary>検診項目028_temp□</summary>
    Public INSPECT028_2 As String
    ''' <summary>検診項目028_temp修正post■</summary>
    Public INSPECT028_3 As String
    ''' <summary>検診医師028コード</summary>
    Public DOCTOR028_CD As String

    ''' <summary>検診項目029_post○</summary>
    Public INSPECT029_1 As String
    ''' <summary>検診項目029_temp□</summary>
    Public INSPECT029_2 As String
    ''' <summary>検診項目029_temp修正post■</summary>
    Public INSPECT029_3 As String
    ''' <summary>検診医師029コード</summary>
    Public DOCTOR029_CD As String

    ''' <summary>検診項目030_post○</summary>
    Public INSPECT030_1 As String
    ''' <summary>検診項目030_temp□</summary>
    Public INSPECT030_2 As String
    ''' <summary>検診項目030_temp修正post■</summary>
    Public INSPECT030_3 As String
    ''' <summary>検診医師030コード</summary>
    Public DOCTOR030_CD As String

    ''' <summary>検診項目031_post○</summary>
    Public INSPECT031_1 As String
    ''' <summary>検診項目031_temp□</summary>
    Public INSPECT031_2 As String
    ''' <summary>検診項目031_temp修正post■</summary>
    Public INSPECT031_3 As String
    ''' <summary>検診医師031コード</summary>
    Public DOCTOR031_CD As String

    ''' <summary>検診項目032_post○</summary>
    Public INSPECT032_1 As String
    ''' <summary>検診項目032_temp□</summary>
    Public INSPECT032_2 As String
    ''' <summary>検診項目032_temp修正post■</summary>
    Public INSPECT032_3 As String
    ''' <summary>検診医師032コード</summary>
    Public DOCTOR032_CD As String

    ''' <summary>検診項目033_post○</summary>
    Public INSPECT033_1 As String
    ''' <summary>検診項目033_temp□</summary>
    Public INSPECT033_2 As String
    ''' <summary>検診項目033_temp修正post■</summary>
    Public INSPECT033_3 As String
    ''' <summary>検診医師033コード</summary>
    Public DOCTOR033_CD As String

    ''' <summary>検診項目034_post○</summary>
    Public INSPECT034_1 As String
    ''' <summary>検診項目034_temp□</summary>
    Public INSPECT034_2 As String
    ''' <summary>検診項目034_temp修正post■</summary>
    Public INSPECT034_3 As String
    ''' <summary>検診医師034コード</summary>
    Public DOCTOR034_CD As String

    ''' <summary>検診項目035_post○</summary>
    Public INSPECT035_1 As String
    ''' <summary>検診項目035_temp□</summary>
    Public INSPECT035_2 As String
    ''' <summary>検診項目035_temp修正post■</summary>
    Public INSPECT035_3 As String
    ''' <summary>検診医師035コード</summary>
    Public DOCTOR035_CD As String

    ''' <summary>検診項目036_post○</summary>
    Public INSPECT036_1 As String
    ''' <summary>検診項目036_temp□</summary>
    Public INSPECT036_2 As String
    ''' <summary>検診項目036_temp修正post■</summary>
    Public INSPECT036_3 As String
    ''' <summary>検診医師036コード</summary>
    Public DOCTOR036_CD As String

    ''' <summary>検診項目037_post○</summary>
    Public INSPECT037_1 As String
    ''' <summary>検診項目037_temp□</summary>
    Public INSPECT037_2 As String
    ''' <summary>検診項目037_temp修正post■</summary>
    Public INSPECT037_3 As String
    ''' <summary>検診医師037コード</summary>
    Public DOCTOR037_CD As String

    ''' <summary>検診項目038_post○</summary>
    Public INSPECT038_1 As String
    ''' <summary>検診項目038_temp□</summary>
    Public INSPECT038_2 As String
    ''' <summary>検診項目038_temp修正post■</summary>
    Public INSPECT038_3 As String
    ''' <summary>検診医師038コード</summary>
    Public DOCTOR038_CD As String

    ''' <summary>検診項目039_post○</summary>
    Public INSPECT039_1 As String
    ''' <summary>検診項目039_temp□</summary>
    Public INSPECT039_2 As String
    ''' <summary>検診項目039_temp修正post■</summary>
    Public INSPECT039_3 As String
    ''' <summary>検診医師039コード</summary>
    Public DOCTOR039_CD As String

    ''' <summary>検診項目040_post○</summary>
    Public INSPECT040_1 As String
    ''' <summary>検診項目040_temp□</summary>
    Public INSPECT040_2 As String
    ''' <summary>検診項目040_temp修正post■</summary>
    Public INSPECT040_3 As String
    ''' <summary>検診医師040コード</summary>
    Public DOCTOR040_CD As String

    ''' <summary>検診監査コード</summary>
    Public AUDITOR_CD As String
    ''' <summary>
    ''' FINISHING_FLG is Integer? rather than Boolean, so besides Nothing it can hold any integer.
    ''' The class sets no range on it.
    ''' </summary>
    Public FINISHING_FLG As Nullable(Of Integer)
    ''' <summary>
    ''' INSPECT_FINISHING_DT is independent of FINISHING_FLG. Nothing here requires one when the
    ''' other is set, so a flag without a date, or a date without a flag, can be stored.
    ''' </summary>
    Public INSPECT_FINISHING_DT As Nullable(Of Date)

    ''' <summary>
    ''' Update user for this inspection record. After three Date? inspection dates, the record
    ''' repeats a four-field group, three INSPECT strings and one DOCTOR code, for items 001 to 040,
    ''' which makes 160 fields.
    ''' </summary>
    Public LASTUPDUSER_CD As String
    ''' <summary>
    ''' Last-change time. The record has 171 fields: 3 identifying, 3 inspection dates, 160 item
    ''' fields, AUDITOR_CD, the finishing pair and this update pair.
    ''' </summary>
    Public LASTUPD_DT As Nullable(Of Date)
End Class

'-------------------------------------------------------------------------------
'
'　機能：入退院票　オーダー部一覧 用データレコード
'
'-------------------------------------------------------------------------------
Friend NotInheritable Class datMAX050F010_MTIPATH_Rec
    ''' <summary>患者ID</summary>
    Public PATIENT_NO As String
    ''' <summary>入院回数</summary>
    Public HSP_HISTORY_NO As Nullable(Of Integer)
    ''' <summary>チェックリスト番号</summary>
    Public CH_NO As Nullable(Of Integer)
    ''' <summary>クリティカルパス通番</summary>
    Public PATH_SERIAL_NO As Nullable(Of Integer)
    'クリティカルパスコード

    ''' <summary>クリティカルパスコード</summary>
    Public PATH_CD As String

    'パス適用開始日
    ''' <summary>パス適用開始日</summary>
    Public START_DT As Nullable(Of Date)
    'パス適用終了日
    ''' <summary>パス適用終了日</summary>
    Public END_DT As Nullable(Of Date)
    'メイン医師（記載医師）
    ''' <summary>メイン医師（記載医師）</summary>
    Public DOCTOR_CD As String

    ''' <summary>
    ''' VARIANCE_DAY is typed Date?, not a number, so it stores a calendar moment rather than a
    ''' count of days.
    ''' </summary>
    Public VARIANCE_DAY As Nullable(Of Date)
    ''' <summary>
    ''' CHK_CD and TYPE_CD are plain Strings between VARIANCE_DAY and the four REASON codes. Nothing
    ''' in the class links their values to those reasons.
    ''' </summary>
    Public CHK_CD As String
    Public TYPE_CD As String
    'パスコード1候補
    ''' <summary>パスコード1候補</summary>
    Public REASON1_CD As String
    'パスコード2候補
    ''' <summary>パスコード2候補</summary>
    Public REASON2_CD As String
    'パスコード3候補
    ''' <summary>パスコード3候補</summary>
    Public REASON3_CD As String
    'パスコード4候補
    ''' <summary>パスコード4候補</summary>
    Public REASON4_CD As String

    ''' <summary>備考</summary>
    Public REMARKS As String

    ''' <summary>
    ''' Update user for this path entry. START_DT and END_DT above are independent Date? fields, so
    ''' an END_DT before START_DT can be stored, and any check on their order lies outside this
    ''' class.
    ''' </summary>
    Public LASTUPDUSER_CD As String
    ''' <summary>
    ''' Last-change time for the path entry. The four REASON codes sit in fixed slots 1 to 4, so a
    ''' fifth needs a new field, and an unused slot stays Nothing.
    ''' </summary>
    Public LASTUPD_DT As Nullable(Of Date)
End Class

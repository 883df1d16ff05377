Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports BaseDllCompnent.cController
''' <summary>
''' 管理棚（帳票）の一覧情報を取得
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class sqlPRINELIN010F050
    '取得情報
    Public Const itmPatient_no As String = "PATIENT_NO"                         '*****患者番号
    ''' <summary>
    ''' With PATIENT_NO, these are the columns the loan list joins on to reach the managed item.
    ''' LENDSERIAL_NO then tells apart loans of the same item.
    ''' </summary>
    Public Const itmMngitem_cd As String = "MNGITEM_CD"                         '*****管理項目コード
    ''' <summary>
    ''' SERIAL_NO identifies an item row within a patient and item code. In the item list, a row
    ''' with no VOLUMEKEY uses its own SERIAL_NO as its group key. The lend list joins
    ''' LTI_MNGITEMINFO on PATIENT_NO, MNGITEM_CD and SERIAL_NO, so a loan picks up its item's DIV
    ''' codes, BYOREKI_NO and VOLUMEKEY only when that row exists. Otherwise those columns come back
    ''' null.
    ''' </summary>
    Public Const itmSerial_no As String = "SERIAL_NO"                           '*****管理情報連番
    ''' <summary>
    ''' The lend list sorts LENDSERIAL_NO descending as its last key, so loans of one item come
    ''' higher numbers first. The return check selects it so a caller can tell which open loan rows
    ''' matched.
    ''' </summary>
    Public Const itmLendSerial_No As String = "LENDSERIAL_NO"                   '*****貸出履歴連番
    '管理項目マスタテーブル
    '   項目名称-読替
    Public Const itmDiv1title_rnm As String = "DIV1TITLE_RNM"                   '管理項目一覧表示区分1の名称
    ''' <summary>
    ''' The _RNM title columns are selected from the item master without an alias. These constants
    ''' must therefore spell the result column names exactly, or they no longer match any column of
    ''' the item list.
    ''' </summary>
    Public Const itmDiv2title_rnm As String = "DIV2TITLE_RNM"                   '管理項目一覧表示区分2の名称
    ''' <summary>
    ''' Each _RNM column is returned next to its plain title column, such as DATE1TITLE beside
    ''' DATE1TITLE_RNM. The item list returns both, whatever the item's master type is.
    ''' </summary>
    Public Const itmDate1title_rnm As String = "DATE1TITLE_RNM"                 '管理項目一覧表示日付1の名称
    ''' <summary>
    ''' The item master is left joined. If MNGITEM_CD has no master row, every title column here is
    ''' null, along with the master's colour and DIVnTEXT_FLG. When the flag is null, the DIV name
    ''' falls to the LTM_DIV1 or LTM_DIV2 name.
    ''' </summary>
    Public Const itmDate2title_rnm As String = "DATE2TITLE_RNM"                 '管理項目一覧表示日付2の名称

    '   項目名称　　※管理マスタ区分が「1：手帳管理」の場合はカルテNo以外読替を行う
    Public Const itmDiv1title_nm As String = "DIV1TITLE"                        '管理項目一覧表示区分1の名称
    ''' <summary>
    ''' DIV2TITLE heads the DIV2_RNM column, whose value is either the raw DIV2_CD or the LTM_DIV2
    ''' name, depending on DIV2TEXT_FLG.
    ''' </summary>
    Public Const itmDiv2title_nm As String = "DIV2TITLE"                        '管理項目一覧表示区分2の名称
    ''' <summary>
    ''' DATE1TITLE and DATE2TITLE head the item row's DATE1 and DATE2 values, which the item list
    ''' returns unchanged.
    ''' </summary>
    Public Const itmDate1title_nm As String = "DATE1TITLE"                      '管理項目一覧表示日付1の名称
    ''' <summary>
    ''' These title names are the columns read from the item master, and the _RNM constants above
    ''' are their alternate forms.
    ''' </summary>
    Public Const itmDate2title_nm As String = "DATE2TITLE"                      '管理項目一覧表示日付2の名称
    ''' <summary>
    ''' The text titles come in name and _RNM pairs, both selected from the item master in the item
    ''' list.
    ''' </summary>
    Public Const itmMngitemtext1title_nm As String = "MNGITEMTEXT1TITLE"        '管理項目一覧表示テキスト1の名称
    ''' <summary>
    ''' This is the _RNM partner of MNGITEMTEXT1TITLE. Both are read from the same master row.
    ''' </summary>
    Public Const itmMngitemtext1title_rnm As String = "MNGITEMTEXT1TITLE_RNM"  '管理項目一覧表示テキスト1の読替
    ''' <summary>
    ''' MNGITEMTEXT2TITLE heads the row's MNGITEMTEXT2 value.
    ''' </summary>
    Public Const itmMngitemtext2title_nm As String = "MNGITEMTEXT2TITLE"        '管理項目一覧表示テキスト2の名称
    ''' <summary>
    ''' This is the _RNM partner of MNGITEMTEXT2TITLE.
    ''' </summary>
    Public Const itmMngitemtext2title_rnm As String = "MNGITEMTEXT2TITLE_RNM"  '管理項目一覧表示テキスト2の読替
    ''' <summary>
    ''' The combo titles head MNGCMB1_NM and MNGCMB2_NM. Those names come from the LTM_LENDCMB joins
    ''' V and W, and are null when the stored combo code has no match for the bound DIV_CD.
    ''' </summary>
    Public Const itmMngitemcmb1title_nm As String = "MNGITEMCMB1TITLE"          '管理項目一覧表示コンボ1の名称
    ''' <summary>
    ''' This is the _RNM partner of MNGITEMCMB1TITLE.
    ''' </summary>
    Public Const itmMngitemcmb1title_rnm As String = "MNGITEMCMB1TITLE_RNM"    '管理項目一覧表示コンボ1の読替
    ''' <summary>
    ''' MNGITEMCMB2TITLE heads the second combo, which is resolved through the W join.
    ''' </summary>
    Public Const itmMngitemcmb2title_nm As String = "MNGITEMCMB2TITLE"          '管理項目一覧表示コンボ2の名称
    ''' <summary>
    ''' This is the _RNM partner of MNGITEMCMB2TITLE.
    ''' </summary>
    Public Const itmMngitemcmb2title_rnm As String = "MNGITEMCMB2TITLE_RNM"    '管理項目一覧表示コンボ2の読替
    ''' <summary>
    ''' Each check column has two title columns in the item master, MNGITEMCHKnTITLE1 and
    ''' MNGITEMCHKnTITLE. The item list selects both for checks 1 to 4.
    ''' </summary>
    Public Const itmMngitemchk1title1 As String = "MNGITEMCHK1TITLE1"           '管理項目一覧表示チェック1の名称
    ''' <summary>
    ''' This is the TITLE1 column for check 2.
    ''' </summary>
    Public Const itmMngitemchk2title1 As String = "MNGITEMCHK2TITLE1"           '管理項目一覧表示チェック2の名称
    ''' <summary>
    ''' This is the TITLE1 column for check 3.
    ''' </summary>
    Public Const itmMngitemchk3title1 As String = "MNGITEMCHK3TITLE1"           '管理項目一覧表示チェック3の名称
    ''' <summary>
    ''' This is the TITLE1 column for check 4.
    ''' </summary>
    Public Const itmMngitemchk4title1 As String = "MNGITEMCHK4TITLE1"           '管理項目一覧表示チェック4の名称
    ''' <summary>
    ''' This is the plain TITLE column for check 1. The row's MNGITEMCHK1 value is returned beside
    ''' it unchanged.
    ''' </summary>
    Public Const itmMngitemchk1title As String = "MNGITEMCHK1TITLE"              '管理項目一覧表示チェック1の名称
    ''' <summary>
    ''' This is the plain TITLE column for check 2.
    ''' </summary>
    Public Const itmMngitemchk2title As String = "MNGITEMCHK2TITLE"              '管理項目一覧表示チェック2の名称
    ''' <summary>
    ''' This is the plain TITLE column for check 3.
    ''' </summary>
    Public Const itmMngitemchk3title As String = "MNGITEMCHK3TITLE"              '管理項目一覧表示チェック3の名称
    ''' <summary>
    ''' This is the plain TITLE column for check 4.
    ''' </summary>
    Public Const itmMngitemchk4title As String = "MNGITEMCHK4TITLE"              '管理項目一覧表示チェック4の名称
    ''' <summary>
    ''' VOLUMEKEY_NM is computed only in the item list. It holds the parent mark when VOLUMEKEY is
    ''' null and the volume mark otherwise. The lend list does not return this column.
    ''' </summary>
    Public Const itmVolumekey_nm As String = "VOLUMEKEY_NM"

    ''' <summary>
    ''' Group key: a row whose VOLUMEKEY is null is its own parent and uses its SERIAL_NO, while a
    ''' volume uses the VOLUMEKEY it points to. Example: serials 1 (no key), 2 (key 1) and 3 (no
    ''' key) give keys 1, 1 and 3. The list sorts by key descending, then serial descending, so the
    ''' order is 3, 2, 1. Each group stays together, with the parent after its volumes.
    ''' </summary>
    Public Const itmVolumekey_pearent As String = "VOLUMEKEY_PEARENT"

    'カラーマスタ
    Public Const itmColor_r As String = "COLOR_CD_R"                                '管理状態色相 R
    ''' <summary>
    ''' The item colour comes from the item master. It is named COLOR_CD_R/G/B in both the item list
    ''' and the lend list, because neither query aliases it.
    ''' </summary>
    Public Const itmColor_g As String = "COLOR_CD_G"                                '管理状態色相 G
    ''' <summary>
    ''' If the item has no master row, all three colour components are null.
    ''' </summary>
    Public Const itmColor_b As String = "COLOR_CD_B"                                '管理状態色相 B

    '管理マスタ区分別状態色相
    Public Const itmStatusColor_r As String = "STATUS_COLOR_CD_R"                   '管理状態色相 R
    ''' <summary>
    ''' Aliased so they don't collide with the item master's COLOR_CD_R/G/B. They are null when the
    ''' item's MNGSTATUS_CD has no row in the status master.
    ''' </summary>
    Public Const itmStatusColor_g As String = "STATUS_COLOR_CD_G"                   '管理状態色相 G
    ''' <summary>
    ''' Only the item list returns the status colour. The lend list carries just the item master
    ''' colour.
    ''' </summary>
    Public Const itmStatusColor_b As String = "STATUS_COLOR_CD_B"                   '管理状態色相 B

    ''' <summary>
    ''' Only the item list selects the text 3 title pair.
    ''' </summary>
    Public Const itmMngitemtext3title_nm As String = "MNGITEMTEXT3TITLE"        '管理項目一覧表示テキスト3の名称
    ''' <summary>
    ''' MNGITEMTEXT3TITLE_RNM is returned beside its plain title from the same master row.
    ''' </summary>
    Public Const itmMngitemtext3title_rnm As String = "MNGITEMTEXT3TITLE_RNM"   '管理項目一覧表示テキスト3の解読

    '条件指定
    Public Const prmPATIENTNO As String = "@PATIENTNO"
    Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
    Public Const prmSERIAL_NO As String = "@SERIAL_NO"

    ''' <summary>
    ''' When the item master's DIV1TEXT_FLG or DIV2TEXT_FLG equals either of these two values, the
    ''' list shows the stored DIV code itself. Any other flag shows the LTM_DIV1 or LTM_DIV2 name,
    ''' which is null when no master row matches.
    ''' </summary>
    Public Const prmTEXT_FLG As String = "@TEXT_FLG"
    ''' <summary>
    ''' Both text flag parameters appear in the item list and the lend list. Each query needs both
    ''' bound, or SQL Server rejects it as referring to an undeclared variable.
    ''' </summary>
    Public Const prmTEXT_FLG_Date As String = "@TEXT_FLG_DATE"

    Public Const prmDIV1_FLG As String = "@DIV1_FLG"
    ''' <summary>
    ''' Those two joins match a fixed item code literal instead of the loan's MNGITEM_CD, so the
    ''' same combo names apply to every item. If no combo row matches, CMBCNT_RNM1 or CMBCNT_RNM2 is
    ''' null.
    ''' </summary>
    Public Const prmDIV2_FLG As String = "@DIV2_FLG"
    ''' <summary>
    ''' LTM_LENDCMB is joined twice, once per combo, and only the DIV_CD bound here separates the
    ''' two joins. In the item list both joins also match on the item's own MNGITEM_CD.
    ''' </summary>
    Public Const prmLendCmb1 As String = "@LENDCMB1"
    ''' <summary>
    ''' The combo joins are LEFT JOINs, so an unmatched or null MNGITEMCMB2 still keeps the item row
    ''' and only leaves the MNGCMB2 columns null.
    ''' </summary>
    Public Const prmLendCmb2 As String = "@LENDCMB2"

    '条件追加用
    Public Const strJOUKEN As String = "#JOUKEN#"

    '親・子の表示用文字
    Public Const prmPARENTMARK As String = "@prmPARENTMARK"
    ''' <summary>
    ''' The parent and volume marks are bound as parameters, so the text in VOLUMEKEY_NM is whatever
    ''' the caller passes. If a mark is not bound, the query fails.
    ''' </summary>
    Public Const prmVALUMEMARK As String = "@prmVALUMEMARK"
    '*-----------------------------------------------
    Public Const sqlMnginfo_Patient As String = _
                    " SELECT " _
                    & "      A.PATIENT_NO " _
                    & "    , A.MNGITEM_CD " _
                    & "    , B.MNGITEM_RNM" _
                    & "    , A.BYOREKI_NO, " _
                    & "     CASE WHEN A.VOLUMEKEY IS NULL THEN A.SERIAL_NO ELSE A.VOLUMEKEY END VOLUMEKEY_PEARENT, " _
                    & "      A.SERIAL_NO " _
                    & "    , A.DIV1_CD, CASE WHEN B.DIV1TEXT_FLG = " & prmTEXT_FLG & " OR B.DIV1TEXT_FLG = " & prmTEXT_FLG_Date & " THEN A.DIV1_CD ELSE C.DIV1_RNM END AS DIV1_RNM " _
                    & "    , A.DIV2_CD, CASE WHEN B.DIV2TEXT_FLG = " & prmTEXT_FLG & " OR B.DIV2TEXT_FLG = " & prmTEXT_FLG_Date & " THEN A.DIV2_CD ELSE D.DIV2_RNM END AS DIV2_RNM " _
                    & "    , B.COLOR_CD_R, B.COLOR_CD_G, B.COLOR_CD_B " _
                    & "    , E.COLOR_CD_R AS STATUS_COLOR_CD_R, E.COLOR_CD_G AS STATUS_COLOR_CD_G, E.COLOR_CD_B AS STATUS_COLOR_CD_B " _
                    & "    , A.FIRSTRECEIVING_DT" _
                    & "    , A.LASTRECEIVING_DT " _
                    & "    , A.RECIPIENT_CD " _
                    & "    , A.KEEPLCT_CD, F.KEEPLCT_RNM " _
                    & "    , A.MNGSTATUS_CD, E.MNGSTATUS_RNM " _
                    & "    , A.REMARKS " _
                    & "    , A.DATE1" _
                    & "    , A.DATE2 " _
                    & "    , A.DOCTOR_CD,G.STAFF_NM " _
                    & "    , A.MNGITEMCMB1" _
                    & "    , A.MNGITEMCMB2 " _
                    & "    ,  V.CMBCNT_NM AS MNGCMB1_NM,V.CMBCNT_RNM AS MNGCMB1_RNM,V.DSPORDER AS MNGCMB1_DSPORDER" _
                    & "    ,  W.CMBCNT_NM AS MNGCMB2_NM,W.CMBCNT_RNM AS MNGCMB2_RNM,W.DSPORDER AS MNGCMB2_DSPORDER" _
                    & "    , A.MNGITEMTEXT1" _
                    & "    , A.MNGITEMTEXT2" _
                    & "    , A.MNGITEMCHK1" _
                    & "    , A.MNGITEMCHK2" _
                    & "    , A.MNGITEMCHK3" _
                    & "    , A.MNGITEMCHK4" _
                    & "    , A.VOLUMEKEY" _
                    & "    , A.LASTUPDUSER_CD" _
                    & "    , A.LASTUPD_DT" _
                    & "  ,   B.DIV1TITLE, B.DIV2TITLE, B.DATE1TITLE, B.DATE2TITLE " _
                    & "  ,   B.DIV1TITLE_RNM, B.DIV2TITLE_RNM, B.DATE1TITLE_RNM, B.DATE2TITLE_RNM " _
                    & "  ,   B.MNGITEMTEXT1TITLE, B.MNGITEMTEXT1TITLE_RNM " _
                    & "  ,   B.MNGITEMTEXT2TITLE, B.MNGITEMTEXT2TITLE_RNM " _
                    & "  ,   B.MNGITEMCMB1TITLE, B.MNGITEMCMB1TITLE_RNM " _
                    & "  ,   B.MNGITEMCMB2TITLE, B.MNGITEMCMB2TITLE_RNM " _
                    & "  ,   B.MNGITEMCHK1TITLE, B.MNGITEMCHK2TITLE, B.MNGITEMCHK3TITLE " _
                    & "  ,   B.MNGITEMCHK4TITLE " _
                    & "  ,   B.MNGITEMCHK1TITLE1, B.MNGITEMCHK2TITLE1, B.MNGITEMCHK3TITLE1 " _
                    & "  ,   B.MNGITEMCHK4TITLE1 " _
                    & "  ,   B.MNGITEMTEXT3TITLE,B.MNGITEMTEXT3TITLE_RNM " _
                    & "  ,   CASE WHEN VOLUMEKEY IS NULL THEN " & prmPARENTMARK & " ELSE " & prmVALUMEMARK & " END AS VOLUMEKEY_NM " _
                    & " FROM LTI_MNGITEMINFO A " _
                    & " LEFT JOIN LTM_MNGITEM B ON A.MNGITEM_CD = B.MNGITEM_CD " _
                    & " LEFT JOIN LTM_DIV1 C ON A.MNGITEM_CD = C.MNGITEM_CD AND A.DIV1_CD = C.DIV1_CD " _
                    & " LEFT JOIN LTM_DIV2 D ON A.MNGITEM_CD = D.MNGITEM_CD AND A.DIV2_CD = D.DIV2_CD " _
                    & " LEFT JOIN LTM_MNGITEMMNGSTATUS E ON A.MNGITEM_CD = E.MNGITEM_CD AND A.MNGSTATUS_CD = E.MNGSTATUS_CD " _
                    & " LEFT JOIN LTM_MNGITEMKEEPLCT F ON A.MNGITEM_CD = F.MNGITEM_CD AND A.KEEPLCT_CD = F.KEEPLCT_CD " _
                    & " LEFT JOIN XTM_STAFF G ON A.DOCTOR_CD = G.STAFF_CD " _
                    & " LEFT JOIN LTM_LENDCMB V ON A.MNGITEM_CD = V.MNGITEM_CD AND V.DIV_CD = " & prmLendCmb1 & " AND A.MNGITEMCMB1=V.CMB_CD" _
                    & " LEFT JOIN LTM_LENDCMB W ON A.MNGITEM_CD = W.MNGITEM_CD AND W.DIV_CD = " & prmLendCmb2 & " AND A.MNGITEMCMB2=W.CMB_CD" _
                    & " WHERE " _
                    & "  PATIENT_NO =  " & prmPATIENTNO _
                    & strJOUKEN _
                    & " ORDER BY A.PATIENT_NO, A.MNGITEM_CD, " _
                    & " CASE WHEN A.VOLUMEKEY IS NULL THEN A.SERIAL_NO ELSE A.VOLUMEKEY END DESC, A.SERIAL_NO DESC"


    ''' <summary>
    ''' The lend list starts from LTI_LENDINFO and keeps only loans with a null BACK_DT, meaning not
    ''' yet returned. It left joins the item row, the item master, the DIV masters and the lend aim.
    ''' When the item row is missing, VOLUMEKEY_PEARENT falls back to the loan's own SERIAL_NO. Text
    ''' replacing #JOUKEN# lands after the BACK_DT condition and before ORDER BY, so it must begin
    ''' with AND, as it must in the item list, where it follows the PATIENT_NO condition.
    ''' </summary>
    Public Const sqlLendInfo_Patient As String = _
                    " SELECT " _
                    & "      A.PATIENT_NO " _
                    & "    ,B.BYOREKI_NO, " _
                    & "     CASE WHEN B.VOLUMEKEY IS NULL THEN A.SERIAL_NO ELSE B.VOLUMEKEY END VOLUMEKEY_PEARENT, " _
                    & "      B.DIV1_CD, CASE WHEN C.DIV1TEXT_FLG = " & prmTEXT_FLG & " OR C.DIV1TEXT_FLG = " & prmTEXT_FLG_Date & " THEN B.DIV1_CD ELSE D.DIV1_RNM END AS DIV1_RNM " _
                    & "    , B.DIV2_CD, CASE WHEN C.DIV2TEXT_FLG = " & prmTEXT_FLG & " OR C.DIV2TEXT_FLG = " & prmTEXT_FLG_Date & " THEN B.DIV2_CD ELSE E.DIV2_RNM END AS DIV2_RNM " _
                    & "    , C.COLOR_CD_R, C.COLOR_CD_G, C.COLOR_CD_B " _
                    & "    , A.MNGITEM_CD ,C.MNGITEM_RNM " _
                    & "    , A.SERIAL_NO " _
                    & "    , A.LENDSERIAL_NO " _
                    & "    , A.SLIP_CD " _
                    & "    , A.LENDAIM_CD ,F.LENDAIM_RNM " _
                    & "    , A.LCT_CD " _
                    & "    , A.LCT_NM" _
                    & "    , A.ISSUE_DT " _
                    & "    , A.EXPECTBACK_DT " _
                    & "    , A.URGEDBACK_DT " _
                    & "    , A.BACK_DT " _
                    & "    , A.BORROWER_CD " _
                    & "    , A.BORROWER_NM " _
                    & "    , A.TAKER_CD " _
                    & "    , A.TAKER_NM " _
                    & "    , A.LENDCLERK_CD " _
                    & "    , A.PERSONOFBACK_CD " _
                    & "    , A.BACKCLERK_CD " _
                    & "    , A.REMARKS " _
                    & "    , A.LENDCMB1 ,H.CMBCNT_RNM AS CMBCNT_RNM1 " _
                    & "    , A.LENDCMB2 , I.CMBCNT_RNM AS CMBCNT_RNM2 " _
                    & "    , A.LENDTEXT1 " _
                    & "    , A.LENDTEXT2 " _
                    & "    , A.LENDCHK1 " _
                    & "    , A.LENDCHK2 " _
                    & "    , A.LASTUPDUSER_CD " _
                    & "    , A.LASTUPD_DT " _
                    & " FROM LTI_LENDINFO A" _
                    & " LEFT JOIN LTI_MNGITEMINFO B ON " _
                    & " A.PATIENT_NO = B.PATIENT_NO AND A.MNGITEM_CD = B.MNGITEM_CD AND A.SERIAL_NO = B.SERIAL_NO " _
                    & " LEFT JOIN LTM_MNGITEM C ON A.MNGITEM_CD = C.MNGITEM_CD " _
                    & " LEFT JOIN LTM_DIV1 D ON B.MNGITEM_CD = D.MNGITEM_CD AND B.DIV1_CD = D.DIV1_CD " _
                    & " LEFT JOIN LTM_DIV2 E ON B.MNGITEM_CD = E.MNGITEM_CD AND B.DIV2_CD = E.DIV2_CD " _
                    & " LEFT JOIN LTM_LENDAIM F ON A.LENDAIM_CD = F.LENDAIM_CD " _
                    & " LEFT JOIN LTM_LENDCMB H ON 'XX' = H.MNGITEM_CD AND H.DIV_CD = " & prmDIV1_FLG & " AND A.LENDCMB1 = H.CMB_CD" _
                    & " LEFT JOIN LTM_LENDCMB I ON 'XX' = I.MNGITEM_CD AND I.DIV_CD = " & prmDIV2_FLG & " AND A.LENDCMB2 = I.CMB_CD" _
                    & " WHERE A.PATIENT_NO =" & prmPATIENTNO _
                    & " AND A.BACK_DT IS NULL " _
                    & strJOUKEN _
                    & " ORDER BY A.PATIENT_NO, A.MNGITEM_CD, " _
                    & " CASE WHEN B.VOLUMEKEY IS NULL THEN B.SERIAL_NO ELSE B.VOLUMEKEY END DESC, A.SERIAL_NO DESC, A.LENDSERIAL_NO DESC"


    '*-------------------------------------------
    '返却確認用SQL
    '貸出明細テーブルから同一管理項目、管理情報連番の返却日が入力されていないデータを取得
    Public Const sqlPRINELIN010F050_LendInfo_BackDt_Find As String = _
                     " SELECT" _
                    & "    PATIENT_NO" _
                    & "  , MNGITEM_CD" _
                    & "  , SERIAL_NO" _
                    & "  , LENDSERIAL_NO" _
                    & " FROM LTI_LENDINFO" _
                    & " WHERE PATIENT_NO=" & prmPATIENTNO _
                    & " AND MNGITEM_CD=" & prmMNGITEM_CD _
                    & " AND SERIAL_NO=" & prmSERIAL_NO _
                    & " AND BACK_DT IS NULL"
    '更新時最新のデータが、コーナー更新された情報が変化していないか確認
    Public Const sqlPRINELIN010F050_MngInfo_Latest As String = _
                     " SELECT " _
                     & "    PATIENT_NO" _
                     & "  , MNGITEM_CD" _
                     & "  , SERIAL_NO" _
                     & "  , CASE WHEN VOLUMEKEY IS NULL THEN SERIAL_NO ELSE VOLUMEKEY END VOLUMEKEY_PEARENT" _
                     & " FROM LTI_MNGITEMINFO" _
                     & " WHERE PATIENT_NO=" & prmPATIENTNO _
                     & " AND MNGITEM_CD=" & prmMNGITEM_CD _
                     & " AND (CASE WHEN VOLUMEKEY IS NULL THEN SERIAL_NO ELSE VOLUMEKEY END)=" & prmSERIAL_NO _
                     & " ORDER BY SERIAL_NO DESC"

End Class

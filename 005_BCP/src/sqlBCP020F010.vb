Option Strict Off
Option Explicit On

''' <summary>
''' Holds the SQL text and the column and parameter names for the managed item list. None of the
''' query strings is complete on its own. The caller joins the pieces together.
''' </summary>
Public NotInheritable Class sqlBCP020F010

    ''' <summary>
    ''' These are the column names as strsqlSel returns them. SORT_SEQ exists only in strsqlSel,
    ''' because strsqlSel_Else has no row number.
    ''' </summary>
    Public Const itmSELECTED As String = "SELECTED"
    ''' <summary>
    ''' SORT_SEQ is numbered by ROW_NUMBER after the appended WHERE condition has filtered the rows.
    ''' It therefore runs 1, 2, 3 over only the rows returned and is recomputed on every query. The
    ''' keys are MNGITEM_CD ascending, SERIAL_NO descending, then PATIENT_NO. For example, item A
    ''' with serials 3 and 1 and item B with serial 2 are numbered A/3 = 1, A/1 = 2 and B/2 = 3.
    ''' strsqlSel_Order uses the same keys, so rows come back with SORT_SEQ in ascending order.
    ''' </summary>
    Public Const itmSORT_SEQ As String = "SORT_SEQ"
    ''' <summary>
    ''' PATIENT_NO is read from LTI_MNGITEMINFO, not XTI_BASICINFO, so it is filled even when the
    ''' LEFT JOIN finds no basic-info row. In that case the patient name, gender and birth date
    ''' columns come back NULL instead. It is the last sort key and breaks ties only between rows
    ''' that share both item code and serial number. It is also one of the columns the EXISTS test
    ''' matches when it derives VOLUMEKEY_NM.
    ''' </summary>
    Public Const itmPATIENT_NO As String = "PATIENT_NO"
    ''' <summary>
    ''' MNGITEM_CD is the key of most joins. LTM_MNGITEM, both division tables, the status and
    ''' keep-location masters and the two LTM_LENDCMB aliases all match on it, together with at
    ''' least one further condition. Status, keep location, division and combo names are therefore
    ''' looked up per item. The same status code under two different items can resolve to different
    ''' names and colours. It is also the first sort key, which groups the list by item.
    ''' </summary>
    Public Const itmMNGITEM_CD As String = "MNGITEM_CD"
    ''' <summary>
    ''' MNGITEM_NM comes from LTM_MNGITEM through a LEFT JOIN. An info row whose item code has no
    ''' master row still appears, but with a NULL name, NULL titles and NULL colour values. Its
    ''' DIV1TEXT_FLG and DIV2TEXT_FLG are NULL too, which sends both division CASE expressions to
    ''' their ELSE branch. The short name MNGITEM_RNM is selected next to it under its own column
    ''' name.
    ''' </summary>
    Public Const itmMNGITEM_NM As String = "MNGITEM_NM"
    ''' <summary>
    ''' SERIAL_NO is the second sort key and runs descending, so within one item the highest serial
    ''' is listed first. It also drives VOLUMEKEY_NM: a row whose own VOLUMEKEY is set gets '子'.
    ''' Otherwise a row gets '親' when another row of the same patient and item stores this SERIAL_NO
    ''' in its VOLUMEKEY, and every other row gets NULL. The first WHEN wins, so a row that has a
    ''' VOLUMEKEY and is also referenced by another row is still '子'.
    ''' </summary>
    Public Const itmSERIAL_NO As String = "SERIAL_NO"
    ''' <summary>
    ''' DIV1_CD is the raw stored code, and the display columns DIV1_RNM and DIV1_NM are derived
    ''' from it. When the item's DIV1TEXT_FLG is '0', they take the names from LTM_DIV1, matched on
    ''' item and code. For any other flag, including NULL, they repeat DIV1_CD itself. For example,
    ''' flag '1' with DIV1_CD 'X1' gives DIV1_NM = 'X1', while flag '0' with no matching LTM_DIV1
    ''' row gives NULL.
    ''' </summary>
    Public Const itmDIV1_CD As String = "DIV1_CD"
    ''' <summary>
    ''' DIV2_CD follows the same rule through DIV2TEXT_FLG and LTM_DIV2, independently of division
    ''' 1. One item can resolve division 1 from the master and show division 2 as stored text.
    ''' strsqlSel_Wh_Textflg starts with only a space and a parenthesis, so the caller must supply
    ''' the AND or OR that joins it to another condition.
    ''' </summary>
    Public Const itmDIV2_CD As String = "DIV2_CD"
    ''' <summary>
    ''' DIV1TITLE and its short form DIV1TITLE_RNM come from the item master, not from LTM_DIV1.
    ''' Every row of the same item therefore carries the same title, whatever its DIV1_CD. Both are
    ''' NULL when the item has no LTM_MNGITEM row.
    ''' </summary>
    Public Const itmDIV1TITLE As String = "DIV1TITLE"
    ''' <summary>
    ''' DIV2TITLE mirrors DIV1TITLE for the second division. The title and the derived DIV2_NM come
    ''' from different tables. When DIV2TEXT_FLG is '0' and the LTM_DIV2 entry is missing, a row
    ''' shows a title next to a NULL name.
    ''' </summary>
    Public Const itmDIV2TITLE As String = "DIV2TITLE"

    Public Const prmSELECTED As String = "@SELECTED"
    Public Const prmPATIENT_NO As String = "@PATIENT_NO"
    Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
    Public Const prmSERIAL_NO As String = "@SERIAL_NO"
    ''' <summary>
    ''' This is the same value that strsqlSel_Else writes into SELECTED for every row.
    ''' </summary>
    Public Const C_CHECK_ON As String = "-1"

    ''' <summary>
    ''' The text ends with "WHERE ", so a condition such as strsqlSel_wh_Pat or strsqlSel_wh_Mng
    ''' must be appended or the statement does not parse.
    ''' </summary>
    Public Const strsqlSel As String = _
                  "SELECT " + prmSELECTED + " AS SELECTED, " _
                + "   ROW_NUMBER() OVER (ORDER BY " _
                +                      "LTI_MNGITEMINFO.MNGITEM_CD, " _
                +                      "    LTI_MNGITEMINFO.SERIAL_NO DESC, " _
                + "LTI_MNGITEMINFO.PATIENT_NO) AS SORT_SEQ, " _
                + "   LTI_MNGITEMINFO.PATIENT_NO, " _
                + "    LTI_MNGITEMINFO.BYOREKI_NO, " _
                + "    XTI_BASICINFO.PATIENT_KNM, " _
                + "    XTI_BASICINFO.PATIENT_NM, " _
                + "    XTI_BASICINFO.GENDER_CD, " _
                + "    XTM_GENDER.GENDER_NM, " _
                + "    XTI_BASICINFO.BIRTH_DT, " _
                + "    LTI_MNGITEMINFO.MNGITEM_CD, " _
                + "    LTM_MNGITEM.MNGITEM_RNM, " _
                + "    LTM_MNGITEM.MNGITEM_NM, " _
                + "    LTM_MNGITEM.DIV1TEXT_FLG, " _
                + "    LTI_MNGITEMINFO.DIV1_CD, " _
                + "    LTM_MNGITEM.DIV1TITLE_RNM, " _
                + "    LTM_MNGITEM.DIV1TITLE, " _
                + "    CASE " _
                + "    WHEN LTM_MNGITEM.DIV1TEXT_FLG = '0' THEN " _
                + "        LTM_DIV1.DIV1_RNM " _
                + "    ELSE " _
                + "        LTI_MNGITEMINFO.DIV1_CD " _
                + "    END AS DIV1_RNM, " _
                + "    CASE " _
                + "    WHEN LTM_MNGITEM.DIV1TEXT_FLG = '0' THEN " _
                + "        LTM_DIV1.DIV1_NM " _
                + "    ELSE " _
                + "        LTI_MNGITEMINFO.DIV1_CD " _
                + "    END AS DIV1_NM, " _
                + "    LTM_MNGITEM.DIV2TEXT_FLG, " _
                + "    LTI_MNGITEMINFO.DIV2_CD, " _
                + "    LTM_MNGITEM.DIV2TITLE_RNM, " _
                + "    LTM_MNGITEM.DIV2TITLE, " _
                + "    CASE " _
                + "    WHEN LTM_MNGITEM.DIV2TEXT_FLG = '0' THEN " _
                + "        LTM_DIV2.DIV2_RNM " _
                + "    ELSE " _
                + "        LTI_MNGITEMINFO.DIV2_CD " _
                + "    END AS DIV2_RNM, " _
                + "    CASE " _
                + "    WHEN LTM_MNGITEM.DIV2TEXT_FLG = '0' THEN " _
                + "        LTM_DIV2.DIV2_NM " _
                + "    ELSE " _
                + "        LTI_MNGITEMINFO.DIV2_CD " _
                + "    END AS DIV2_NM, " _
                + "    LTI_MNGITEMINFO.DATE1, " _
                + "    LTI_MNGITEMINFO.DATE2, " _
                + "    LTI_MNGITEMINFO.FIRSTRECEIVING_DT, " _
                + "    LTI_MNGITEMINFO.LASTRECEIVING_DT, " _
                + "    LTI_MNGITEMINFO.RECIPIENT_CD, " _
                + "    STAFF_RCP.STAFF_NM AS RECIPIENT_NM, " _
                + "    LTM_MNGITEMMNGSTATUS.MNGSTATUS_CD, " _
                + "    LTM_MNGITEMMNGSTATUS.MNGSTATUS_RNM, " _
                + "    LTM_MNGITEMMNGSTATUS.MNGSTATUS_NM, " _
                + "    LTI_MNGITEMINFO.KEEPLCT_CD, " _
                + "    LTM_MNGITEMKEEPLCT.KEEPLCT_NM, " _
                + "    LTI_MNGITEMINFO.DOCTOR_CD, " _
                + "    STAFF_DOC.STAFF_NM AS DOCTOR_NM, " _
                + "    LTI_MNGITEMINFO.MNGITEMCMB1 AS MNGITEMCMB1_CD, " _
                + "    CMBNM1.CMBCNT_NM AS MNGITEMCMB1_NM, " _
                + "    LTI_MNGITEMINFO.MNGITEMCMB2 AS MNGITEMCMB2_CD, " _
                + "    CMBNM2.CMBCNT_NM AS MNGITEMCMB2_NM, " _
                + "    LTI_MNGITEMINFO.MNGITEMTEXT1, " _
                + "    LTI_MNGITEMINFO.MNGITEMTEXT2, " _
                + "    LTI_MNGITEMINFO.MNGITEMCHK1, " _
                + "    LTI_MNGITEMINFO.MNGITEMCHK2, " _
                + "    LTI_MNGITEMINFO.MNGITEMCHK3, " _
                + "    LTI_MNGITEMINFO.MNGITEMCHK4, " _
                + "    CASE " _
                + "    WHEN LTI_MNGITEMINFO.VOLUMEKEY IS NOT NULL THEN " _
                + "        '子' " _
                + "    WHEN EXISTS ( " _
                + "                SELECT " _
                + "                   * " _
                + "                FROM " _
                + "                   LTI_MNGITEMINFO AS VOL_MNG " _
                + "                WHERE " _
                + "                   (VOL_MNG.PATIENT_NO = LTI_MNGITEMINFO.PATIENT_NO AND " _
                + "                    VOL_MNG.MNGITEM_CD = LTI_MNGITEMINFO.MNGITEM_CD AND " _
                + "                    VOL_MNG.VOLUMEKEY = LTI_MNGITEMINFO.SERIAL_NO) " _
                + "                 ) THEN " _
                + "        '親' " _
                + "    ELSE " _
                + "        NULL " _
                + "    END AS VOLUMEKEY_NM, " _
                + "    LTI_MNGITEMINFO.REMARKS AS MNGITEM_REMARKS, " _
                + "    LTI_MNGITEMINFO.SERIAL_NO, " _
                + "    LTM_MNGITEM.COLOR_CD_R, " _
                + "    LTM_MNGITEM.COLOR_CD_G, " _
                + "    LTM_MNGITEM.COLOR_CD_B, " _
                + "    LTM_MNGITEMMNGSTATUS.COLOR_CD_R AS COLOR_CD_R_S, " _
                + "    LTM_MNGITEMMNGSTATUS.COLOR_CD_G AS COLOR_CD_G_S, " _
                + "    LTM_MNGITEMMNGSTATUS.COLOR_CD_B AS COLOR_CD_B_S " _
                + "FROM " _
                + "    LTI_MNGITEMINFO " _
                + "    LEFT JOIN " _
                + "    XTI_BASICINFO ON " _
                + "    LTI_MNGITEMINFO.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                + "    LEFT JOIN " _
                + "    LTM_MNGITEM ON " _
                + "    LTI_MNGITEMINFO.MNGITEM_CD = LTM_MNGITEM.MNGITEM_CD " _
                + "    LEFT JOIN " _
                + "    LTM_DIV1 ON " _
                + "    LTI_MNGITEMINFO.MNGITEM_CD = LTM_DIV1.MNGITEM_CD AND " _
                + "    LTI_MNGITEMINFO.DIV1_CD = LTM_DIV1.DIV1_CD " _
                + "    LEFT JOIN " _
                + "    LTM_DIV2 ON " _
                + "    LTI_MNGITEMINFO.MNGITEM_CD = LTM_DIV2.MNGITEM_CD AND " _
                + "    LTI_MNGITEMINFO.DIV2_CD = LTM_DIV2.DIV2_CD " _
                + "    LEFT JOIN " _
                + "    LTM_MNGITEMMNGSTATUS ON " _
                + "    LTI_MNGITEMINFO.MNGITEM_CD = LTM_MNGITEMMNGSTATUS.MNGITEM_CD AND " _
                + "    LTI_MNGITEMINFO.MNGSTATUS_CD = LTM_MNGITEMMNGSTATUS.MNGSTATUS_CD " _
                + "    LEFT JOIN " _
                + "    LTM_MNGITEMKEEPLCT ON " _
                + "    LTI_MNGITEMINFO.MNGITEM_CD = LTM_MNGITEMKEEPLCT.MNGITEM_CD AND " _
                + "    LTI_MNGITEMINFO.KEEPLCT_CD = LTM_MNGITEMKEEPLCT.KEEPLCT_CD " _
                + "    LEFT JOIN " _
                + "    XTM_STAFF STAFF_DOC ON " _
                + "    LTI_MNGITEMINFO.DOCTOR_CD = STAFF_DOC.STAFF_CD " _
                + "    LEFT JOIN " _
                + "    XTM_STAFF STAFF_RCP ON " _
                + "    LTI_MNGITEMINFO.RECIPIENT_CD = STAFF_RCP.STAFF_CD " _
                + "    LEFT JOIN " _
                + "    XTM_GENDER ON " _
                + "    XTI_BASICINFO.GENDER_CD = XTM_GENDER.GENDER_CD " _
                + "    LEFT JOIN " _
                + "    LTM_LENDCMB CMBNM1 ON " _
                + "    LTI_MNGITEMINFO.MNGITEM_CD = CMBNM1.MNGITEM_CD AND " _
                + "    CMBNM1.DIV_CD = '1' AND " _
                + "    LTI_MNGITEMINFO.MNGITEMCMB1 = CMBNM1.CMB_CD " _
                + "    LEFT JOIN " _
                + "    LTM_LENDCMB CMBNM2 ON " _
                + "    LTI_MNGITEMINFO.MNGITEM_CD = CMBNM2.MNGITEM_CD AND " _
                + "    CMBNM2.DIV_CD = '2' AND " _
                + "    LTI_MNGITEMINFO.MNGITEMCMB2 = CMBNM2.CMB_CD " _
                + "WHERE "

    ''' <summary>
    ''' The condition is wrapped in parentheses so it can be combined with other conditions by AND
    ''' or OR without changing precedence.
    ''' </summary>
    Public Const strsqlSel_wh_Pat As String = "( LTI_MNGITEMINFO.PATIENT_NO = " _
                                            & prmPATIENT_NO & " ) "

    ''' <summary>
    ''' This has the same shape as the patient filter, but filters by item type.
    ''' </summary>
    Public Const strsqlSel_wh_Mng As String = "( LTI_MNGITEMINFO.MNGITEM_CD = " _
                                            & prmMNGITEM_CD & " ) "

    ''' <summary>
    ''' The leading space lets this follow a condition directly. It must stay in step with the
    ''' ROW_NUMBER keys in strsqlSel.
    ''' </summary>
    Public Const strsqlSel_Order As String = " ORDER  BY " _
                            & "   LTI_MNGITEMINFO.MNGITEM_CD, " _
                            & "   LTI_MNGITEMINFO.SERIAL_NO DESC, " _
                            & "   LTI_MNGITEMINFO.PATIENT_NO"

    ''' <summary>
    ''' This uses the same joins and derived columns as strsqlSel, but SELECTED is fixed at -1 and
    ''' there is no SORT_SEQ. Several aliases differ: RCP_NM, DOC_NM, CMBNM1, CMBNM2 and REMARKS,
    ''' and the combo codes keep their own column names. Code that reads columns by name must use
    ''' this set. The text also ends in "WHERE " and has no ORDER BY.
    ''' </summary>
    Public Const strsqlSel_Else As String = "SELECT -1 AS SELECTED, " _
                + "   LTI_MNGITEMINFO.PATIENT_NO, " _
                + "    LTI_MNGITEMINFO.BYOREKI_NO, " _
                + "    XTI_BASICINFO.PATIENT_KNM, " _
                + "    XTI_BASICINFO.PATIENT_NM, " _
                + "    XTI_BASICINFO.GENDER_CD, " _
                + "    XTM_GENDER.GENDER_NM, " _
                + "    XTI_BASICINFO.BIRTH_DT, " _
                + "    LTI_MNGITEMINFO.MNGITEM_CD, " _
                + "    LTM_MNGITEM.MNGITEM_RNM, " _
                + "    LTM_MNGITEM.MNGITEM_NM, " _
                + "    LTM_MNGITEM.DIV1TEXT_FLG, " _
                + "    LTI_MNGITEMINFO.DIV1_CD, " _
                + "    LTM_MNGITEM.DIV1TITLE_RNM, " _
                + "    LTM_MNGITEM.DIV1TITLE, " _
                + "    CASE " _
                + "    WHEN LTM_MNGITEM.DIV1TEXT_FLG = '0' THEN " _
                + "        LTM_DIV1.DIV1_RNM " _
                + "    ELSE " _
                + "        LTI_MNGITEMINFO.DIV1_CD " _
                + "    END AS DIV1_RNM, " _
                + "    CASE " _
                + "    WHEN LTM_MNGITEM.DIV1TEXT_FLG = '0' THEN " _
                + "        LTM_DIV1.DIV1_NM " _
                + "    ELSE " _
                + "        LTI_MNGITEMINFO.DIV1_CD " _
                + "    END AS DIV1_NM, " _
                + "    LTM_MNGITEM.DIV2TEXT_FLG, " _
                + "    LTI_MNGITEMINFO.DIV2_CD, " _
                + "    LTM_MNGITEM.DIV2TITLE_RNM, " _
                + "    LTM_MNGITEM.DIV2TITLE, " _
                + "    CASE " _
                + "    WHEN LTM_MNGITEM.DIV2TEXT_FLG = '0' THEN " _
                + "        LTM_DIV2.DIV2_RNM " _
                + "    ELSE " _
                + "        LTI_MNGITEMINFO.DIV2_CD " _
                + "    END AS DIV2_RNM, " _
                + "    CASE " _
                + "    WHEN LTM_MNGITEM.DIV2TEXT_FLG = '0' THEN " _
                + "        LTM_DIV2.DIV2_NM " _
                + "    ELSE " _
                + "        LTI_MNGITEMINFO.DIV2_CD " _
                + "    END AS DIV2_NM, " _
                + "    LTI_MNGITEMINFO.DATE1, " _
                + "    LTI_MNGITEMINFO.DATE2, " _
                + "    LTI_MNGITEMINFO.FIRSTRECEIVING_DT, " _
                + "    LTI_MNGITEMINFO.LASTRECEIVING_DT, " _
                + "    LTI_MNGITEMINFO.RECIPIENT_CD, " _
                + "    STAFF_RCP.STAFF_NM AS RCP_NM, " _
                + "    LTM_MNGITEMMNGSTATUS.MNGSTATUS_CD, " _
                + "    LTM_MNGITEMMNGSTATUS.MNGSTATUS_RNM, " _
                + "    LTM_MNGITEMMNGSTATUS.MNGSTATUS_NM, " _
                + "    LTI_MNGITEMINFO.KEEPLCT_CD, " _
                + "    LTM_MNGITEMKEEPLCT.KEEPLCT_NM, " _
                + "    LTI_MNGITEMINFO.DOCTOR_CD, " _
                + "    STAFF_DOC.STAFF_NM AS DOC_NM, " _
                + "    LTI_MNGITEMINFO.MNGITEMCMB1, " _
                + "    CMBNM1.CMBCNT_NM AS CMBNM1, " _
                + "    LTI_MNGITEMINFO.MNGITEMCMB2, " _
                + "    CMBNM2.CMBCNT_NM AS CMBNM2, " _
                + "    LTI_MNGITEMINFO.MNGITEMTEXT1, " _
                + "    LTI_MNGITEMINFO.MNGITEMTEXT2, " _
                + "    LTI_MNGITEMINFO.MNGITEMCHK1, " _
                + "    LTI_MNGITEMINFO.MNGITEMCHK2, " _
                + "    LTI_MNGITEMINFO.MNGITEMCHK3, " _
                + "    LTI_MNGITEMINFO.MNGITEMCHK4, " _
                + "    CASE " _
                + "    WHEN LTI_MNGITEMINFO.VOLUMEKEY IS NOT NULL THEN " _
                + "        '子' " _
                + "    WHEN EXISTS ( " _
                + "                SELECT " _
                + "                   * " _
                + "                FROM " _
                + "                   LTI_MNGITEMINFO AS VOL_MNG " _
                + "                WHERE " _
                + "                   (VOL_MNG.PATIENT_NO = LTI_MNGITEMINFO.PATIENT_NO AND " _
                + "                    VOL_MNG.MNGITEM_CD = LTI_MNGITEMINFO.MNGITEM_CD AND " _
                + "                    VOL_MNG.VOLUMEKEY = LTI_MNGITEMINFO.SERIAL_NO) " _
                + "                 ) THEN " _
                + "        '親' " _
                + "    ELSE " _
                + "        NULL " _
                + "    END AS VOLUMEKEY_NM, " _
                + "    LTI_MNGITEMINFO.REMARKS, " _
                + "    LTI_MNGITEMINFO.SERIAL_NO, " _
                + "    LTM_MNGITEM.COLOR_CD_R, " _
                + "    LTM_MNGITEM.COLOR_CD_G, " _
                + "    LTM_MNGITEM.COLOR_CD_B, " _
                + "    LTM_MNGITEMMNGSTATUS.COLOR_CD_R AS COLOR_CD_R_S, " _
                + "    LTM_MNGITEMMNGSTATUS.COLOR_CD_G AS COLOR_CD_G_S, " _
                + "    LTM_MNGITEMMNGSTATUS.COLOR_CD_B AS COLOR_CD_B_S " _
                + "FROM " _
                + "    LTI_MNGITEMINFO " _
                + "    LEFT JOIN " _
                + "    XTI_BASICINFO ON " _
                + "    LTI_MNGITEMINFO.PATIENT_NO = XTI_BASICINFO.PATIENT_NO " _
                + "    LEFT JOIN " _
                + "    LTM_MNGITEM ON " _
                + "    LTI_MNGITEMINFO.MNGITEM_CD = LTM_MNGITEM.MNGITEM_CD " _
                + "    LEFT JOIN " _
                + "    LTM_DIV1 ON " _
                + "    LTI_MNGITEMINFO.MNGITEM_CD = LTM_DIV1.MNGITEM_CD AND " _
                + "    LTI_MNGITEMINFO.DIV1_CD = LTM_DIV1.DIV1_CD " _
                + "    LEFT JOIN " _
                + "    LTM_DIV2 ON " _
                + "    LTI_MNGITEMINFO.MNGITEM_CD = LTM_DIV2.MNGITEM_CD AND " _
                + "    LTI_MNGITEMINFO.DIV2_CD = LTM_DIV2.DIV2_CD " _
                + "    LEFT JOIN " _
                + "    LTM_MNGITEMMNGSTATUS ON " _
                + "    LTI_MNGITEMINFO.MNGITEM_CD = LTM_MNGITEMMNGSTATUS.MNGITEM_CD AND " _
                + "    LTI_MNGITEMINFO.MNGSTATUS_CD = LTM_MNGITEMMNGSTATUS.MNGSTATUS_CD " _
                + "    LEFT JOIN " _
                + "    LTM_MNGITEMKEEPLCT ON " _
                + "    LTI_MNGITEMINFO.MNGITEM_CD = LTM_MNGITEMKEEPLCT.MNGITEM_CD AND " _
                + "    LTI_MNGITEMINFO.KEEPLCT_CD = LTM_MNGITEMKEEPLCT.KEEPLCT_CD " _
                + "    LEFT JOIN " _
                + "    XTM_STAFF STAFF_DOC ON " _
                + "    LTI_MNGITEMINFO.DOCTOR_CD = STAFF_DOC.STAFF_CD " _
                + "    LEFT JOIN " _
                + "    XTM_STAFF STAFF_RCP ON " _
                + "    LTI_MNGITEMINFO.RECIPIENT_CD = STAFF_RCP.STAFF_CD " _
                + "    LEFT JOIN " _
                + "    XTM_GENDER ON " _
                + "    XTI_BASICINFO.GENDER_CD = XTM_GENDER.GENDER_CD " _
                + "    LEFT JOIN " _
                + "    LTM_LENDCMB CMBNM1 ON " _
                + "    LTI_MNGITEMINFO.MNGITEM_CD = CMBNM1.MNGITEM_CD AND " _
                + "    CMBNM1.DIV_CD = '1' AND " _
                + "    LTI_MNGITEMINFO.MNGITEMCMB1 = CMBNM1.CMB_CD " _
                + "    LEFT JOIN " _
                + "    LTM_LENDCMB CMBNM2 ON " _
                + "    LTI_MNGITEMINFO.MNGITEM_CD = CMBNM2.MNGITEM_CD AND " _
                + "    CMBNM2.DIV_CD = '2' AND " _
                + "    LTI_MNGITEMINFO.MNGITEMCMB2 = CMBNM2.CMB_CD " _
                + "WHERE "

    ''' <summary>
    ''' This drops rows where either division is flagged '1'. A NULL flag makes the &lt;&gt; test
    ''' unknown, so rows whose item has no LTM_MNGITEM row are dropped as well.
    ''' </summary>
    Public Const strsqlSel_Wh_Textflg As String = " ( " _
                + "    LTM_MNGITEM.DIV1TEXT_FLG <> '1' AND" _
                + "    LTM_MNGITEM.DIV2TEXT_FLG <> '1'" _
                + "    ) "
End Class

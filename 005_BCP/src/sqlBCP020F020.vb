' Holds the SQL text and column-name constants for a query that lists managed-item records joined
' to patient, item-master, division, status, storage-location, staff, gender and combo-name
' lookups. The caller fills the main query's two format placeholders: {0} takes an extra join such
' as sqlSel_First, or nothing, and {1} takes further WHERE conditions. The caller also binds a
' value to the @SELECTED parameter before running the query. All members are constants, so nothing
' here holds state or needs a call order.
Option Strict Off
Option Explicit On

''' <summary>
''' Only constants are declared, so members are read through the class name and no instance is ever
''' needed.
''' </summary>
Public NotInheritable Class sqlBCP020F020

    ''' <summary>
    ''' Unqualified names such as this one and itmMNGITEM_CD match column aliases in the query's
    ''' result set. The table-qualified names below match the table names used in its FROM clause.
    ''' </summary>
    Public Const itmSORT_SEQ As String = "SORT_SEQ"
    ''' <summary>
    ''' The XTI_BASICINFO columns come through a LEFT JOIN, so a condition built on them also sees
    ''' NULL for records with no patient row.
    ''' </summary>
    Public Const itmX_PATIENT_NO As String = "XTI_BASICINFO.PATIENT_NO"
    Public Const itmX_PATIENT_KNM As String = "XTI_BASICINFO.PATIENT_KNM"
    Public Const itmX_GENDER_CD As String = "XTI_BASICINFO.GENDER_CD"
    Public Const itmMNGITEM_CD As String = "MNGITEM_CD"
    ''' <summary>
    ''' The LTI_MNGITEMINFO names refer to the driving table itself, not to a lookup joined onto it.
    ''' </summary>
    Public Const itmX_MNGITEM_CD As String = "LTI_MNGITEMINFO.MNGITEM_CD"
    Public Const itmX_MNGSTATUS_CD As String = "LTI_MNGITEMINFO.MNGSTATUS_CD"
    Public Const itmX_KEEPLCT_CD As String = "LTI_MNGITEMINFO.KEEPLCT_CD"
    Public Const itmX_FIRSTRECEIVING_DT As String = "LTI_MNGITEMINFO.FIRSTRECEIVING_DT"
    Public Const itmX_LASTRECEIVING_DT As String = "LTI_MNGITEMINFO.LASTRECEIVING_DT"
    Public Const itmX_RECIPIENT_CD As String = "LTI_MNGITEMINFO.RECIPIENT_CD"

    ''' <summary>
    ''' The parameter name is spliced into the SELECT list, so every returned row carries the same
    ''' bound value in its SELECTED column. The command must supply a value for it, or the query
    ''' fails.
    ''' </summary>
    Public Const prmSELECTED As String = "@SELECTED"


    ''' <summary>
    ''' Format template: {0} sits right after the driving table in FROM, and {1} is appended after
    ''' the last WHERE condition, so it must begin with its own AND. SORT_SEQ numbers rows by item
    ''' code, then by serial number descending, then by patient. For example, two rows with the same
    ''' item code and serials 3 and 5 get numbers 1 and 2 for serial 5 and serial 3. When a division
    ''' text flag is '0', the division names come from LTM_DIV1 or LTM_DIV2. Otherwise the raw code
    ''' is repeated as its own name. VOLUMEKEY_NM is '子' when the row has a VOLUMEKEY. It is '親'
    ''' when another row for the same patient and item points its VOLUMEKEY at this row's SERIAL_NO,
    ''' and NULL otherwise. XTM_STAFF is joined twice, once for the doctor and once for the
    ''' recipient, and LTM_LENDCMB is joined twice with DIV_CD '1' and '2' for the two combo names.
    ''' The final WHERE drops items whose division text flag is '1'. It also drops rows with no
    ''' LTM_MNGITEM match, because a NULL flag compared with &lt;&gt; '1' is not true.
    ''' </summary>
    Public Const sqlSel_Normal As String = _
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
                + "    LTI_MNGITEMINFO  {0}" _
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
                + "    LTI_MNGITEMINFO.MNGITEMCMB2 = CMBNM2.CMB_CD  WHERE LTM_MNGITEM.DIV1TEXT_FLG <> '1' " _
                + "  AND LTM_MNGITEM.DIV2TEXT_FLG <> '1' {1}"

    ''' <summary>
    ''' Meant for the {0} slot, this join keeps only the row with the smallest SERIAL_NO for each
    ''' patient and item pair. For example, serials 2, 4 and 7 for one pair leave only the row with
    ''' serial 2. Each piece starts with spaces, so the concatenated text stays separated from the
    ''' alias that precedes it and the LEFT JOIN that follows it.
    ''' </summary>
    Public Const sqlSel_First As String = "    INNER JOIN" _
                                      + "    (" _
                                      + "      SELECT PATIENT_NO," _
                                      + "        MNGITEM_CD," _
                                      + "        MIN(SERIAL_NO) As SERIAL_NO" _
                                      + "      FROM LTI_MNGITEMINFO" _
                                      + "      GROUP BY PATIENT_NO, MNGITEM_CD" _
                                      + "    ) MI" _
                                      + "    ON  LTI_MNGITEMINFO.PATIENT_NO = MI.PATIENT_NO" _
                                      + "    AND LTI_MNGITEMINFO.MNGITEM_CD = MI.MNGITEM_CD" _
                                      + "    AND LTI_MNGITEMINFO.SERIAL_NO = MI.SERIAL_NO"
End Class

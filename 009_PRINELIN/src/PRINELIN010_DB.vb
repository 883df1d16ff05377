Imports System.Data.SqlClient
Imports XCM
Imports XSP
Imports BCP

''' <summary>
''' Parameter names and statements for saving one screen item's setting per user, keyed by USER_CD,
''' SCREEN_CD and MNGITEM_CD.
''' </summary>
Public Class sqlLTI_MNGITEM_RETVALUE
    ''' <summary>
    ''' The three key parameters appear in both statements below. Both statements splice in these
    ''' constants rather than literal names, so changing a value here changes the delete and the
    ''' insert together. A command that runs the delete binds only these three; the insert needs all
    ''' eight.
    ''' </summary>
    Public Const prmUSER_CD As String = "@USER_CD"
    Public Const prmSCREEN_CD As String = "@SCREEN_CD"
    Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
    ''' <summary>
    ''' OBJECT_NM appears only in the insert and not in the delete's WHERE clause. Two saves for the
    ''' same user, screen and item with different OBJECT_NM values therefore still leave one row
    ''' after the delete and then the insert.
    ''' </summary>
    Public Const prmOBJECT_NM As String = "@OBJECT_NM"
    Public Const prmSAVE_FLG As String = "@SAVE_FLG"
    Public Const prmSTART_FLG As String = "@START_FLG"
    ''' <summary>
    ''' The delete does not look at LASTUPDUSER_CD, so the row keyed by USER_CD is replaced no
    ''' matter who performs the save. The caller provides both the updater code and the timestamp.
    ''' </summary>
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"

    ''' <summary>
    ''' This matches on the same three key columns that the insert writes. Running it before the
    ''' insert leaves only the newly inserted row for that user, screen and item. If no row exists
    ''' yet, it deletes nothing and does not fail.
    ''' </summary>
    Public Const sqlDelLTI_MNGITEM_RETVALUE As String _
    = "DELETE FROM LTI_MNGITEM_RETVALUE" _
    & " WHERE USER_CD=" & prmUSER_CD _
    & " AND SCREEN_CD=" & prmSCREEN_CD _
    & " AND MNGITEM_CD=" & prmMNGITEM_CD

    ''' <summary>
    ''' LASTUPD_DT is taken from a parameter rather than the database clock, so the caller supplies
    ''' the timestamp. SAVE_FLG and START_FLG are stored as they are passed.
    ''' </summary>
    Public Const sqlInsLTI_MNGITEM_RETVALUE As String _
    = "INSERT INTO LTI_MNGITEM_RETVALUE" _
    & " (USER_CD" _
    & " ,SCREEN_CD" _
    & " ,MNGITEM_CD" _
    & " ,OBJECT_NM" _
    & " ,SAVE_FLG" _
    & " ,START_FLG" _
    & " ,LASTUPDUSER_CD" _
    & " ,LASTUPD_DT)" _
    & " VALUES" _
    & " (" & prmUSER_CD _
    & " ," & prmSCREEN_CD _
    & " ," & prmMNGITEM_CD _
    & " ," & prmOBJECT_NM _
    & " ," & prmSAVE_FLG _
    & " ," & prmSTART_FLG _
    & " ," & prmLASTUPDUSER_CD _
    & " ," & prmLASTUPD_DT & ")"
End Class
''' <summary>
''' Parameter names and the insert statement for the addition list print work table.
''' </summary>
Public NotInheritable Class sqlPRINELIN010R010

    ''' <summary>
    ''' The insert below spells its parameters as literal text rather than concatenating these
    ''' constants, so each value here must match that text exactly. Renaming one constant without
    ''' editing the insert leaves a bound parameter the statement never reads, and a placeholder
    ''' that receives no value.
    ''' </summary>
    Public Const prmHOST_NM As String = "@HOST_NM"
    Public Const prmPRT_ID As String = "@PRT_ID"
    ''' <summary>
    ''' SORTKEY1 is written into its own column like any other value; the insert itself imposes no
    ''' order on the rows it adds.
    ''' </summary>
    Public Const prmSORTKEY1 As String = "@SORTKEY1"

    Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
    Public Const prmMNGITEM_NM As String = "@MNGITEM_NM"
    Public Const prmMNGITEM_RNM As String = "@MNGITEM_RNM"

    ''' <summary>
    ''' BYOREKI_NO comes before PATIENT_NO in this insert, while the lending list insert below
    ''' writes PATIENT_NO first. The order only matters within one statement, because columns and
    ''' values pair by position.
    ''' </summary>
    Public Const prmBYOREKI_NO As String = "@BYOREKI_NO"
    Public Const prmPATIENT_NO As String = "@PATIENT_NO"
    Public Const prmPATIENT_NM As String = "@PATIENT_NM"
    Public Const prmPATIENT_KNM As String = "@PATIENT_KNM"
    ''' <summary>
    ''' Gender is stored as a name only. This table has no GENDER_CD column, whereas the lending
    ''' list work table below keeps both the code and the name.
    ''' </summary>
    Public Const prmGENDER_NM As String = "@GENDER_NM"

    ''' <summary>
    ''' Each division is written as an _NM and _RNM pair with no code or display order column,
    ''' unlike the DIV1 and DIV2 groups of the next class.
    ''' </summary>
    Public Const prmDIV1_NM As String = "@DIV1_NM"
    Public Const prmDIV1_RNM As String = "@DIV1_RNM"
    Public Const prmDIV2_NM As String = "@DIV2_NM"
    Public Const prmDIV2_RNM As String = "@DIV2_RNM"

    ''' <summary>
    ''' DATE1 and DATE2 carry only values. Their captions come from prmDATE1TITLE and prmDATE2TITLE,
    ''' so a row shows each date under whatever heading the caller passed.
    ''' </summary>
    Public Const prmDATE1 As String = "@DATE1"
    Public Const prmDATE2 As String = "@DATE2"
    Public Const prmDOC_STAFF_NM As String = "@DOC_STAFF_NM"
    Public Const prmFIRSTRECEIVING_DT As String = "@FIRSTRECEIVING_DT"
    Public Const prmLASTRECEIVING_DT As String = "@LASTRECEIVING_DT"

    Public Const prmRECIPIENT_NM As String = "@RECIPIENT_NM"
    Public Const prmMNGSTATUS_NM As String = "@MNGSTATUS_NM"
    Public Const prmMNGSTATUS_RNM As String = "@MNGSTATUS_RNM"
    Public Const prmKEEPLCT_NM As String = "@KEEPLCT_NM"
    Public Const prmKEEPLCT_RNM As String = "@KEEPLCT_RNM"

    Public Const prmVOLUMEKEY_NM As String = "@VOLUMEKEY_NM"

    ''' <summary>
    ''' Each combo item is written as an _NM and _RNM pair. The code and display order columns that
    ''' the lending list table stores for MNGITEMCMB1 and MNGITEMCMB2 are absent here.
    ''' </summary>
    Public Const prmMNGITEMCMB1_NM As String = "@MNGITEMCMB1_NM"
    Public Const prmMNGITEMCMB1_RNM As String = "@MNGITEMCMB1_RNM"
    Public Const prmMNGITEMCMB2_NM As String = "@MNGITEMCMB2_NM"
    Public Const prmMNGITEMCMB2_RNM As String = "@MNGITEMCMB2_RNM"

    ''' <summary>
    ''' Two free-text values are written. Their captions come from the separate MNGITEMTEXT1TITLE
    ''' and MNGITEMTEXT2TITLE parameters further down.
    ''' </summary>
    Public Const prmMNGITEMTEXT1 As String = "@MNGITEMTEXT1"
    Public Const prmMNGITEMTEXT2 As String = "@MNGITEMTEXT2"

    ''' <summary>
    ''' The four check items are written as _NM values, one column each. This table has no column
    ''' for the raw check value, unlike the MNGITEMCHK1 to MNGITEMCHK4 columns of the lending list
    ''' table.
    ''' </summary>
    Public Const prmMNGITEMCHK1_NM As String = "@MNGITEMCHK1_NM"
    Public Const prmMNGITEMCHK2_NM As String = "@MNGITEMCHK2_NM"
    Public Const prmMNGITEMCHK3_NM As String = "@MNGITEMCHK3_NM"
    Public Const prmMNGITEMCHK4_NM As String = "@MNGITEMCHK4_NM"

    ''' <summary>
    ''' USER_NM and UPDMODE exist only in this insert; the lending list work table has neither
    ''' column.
    ''' </summary>
    Public Const prmREMARKS As String = "@REMARKS"
    Public Const prmUSER_NM As String = "@USER_NM"
    Public Const prmUPDMODE As String = "@UPDMODE"

    ''' <summary>
    ''' These title parameters fill columns of the same work table as the data values. Every
    ''' inserted row therefore carries its own captions for DIV1, DIV2, the dates, the doctor and
    ''' the custom items.
    ''' </summary>
    Public Const prmDIV1TITLE As String = "@DIV1TITLE"
    ''' <summary>
    ''' The title parameters sit at positions 40 to 54 of both the column list and the VALUES list,
    ''' from DIV1TITLE at 40 to MNGITEMTEXT3TITLE at 54. Adding or removing one needs the same
    ''' change in both lists, or every later pair shifts.
    ''' </summary>
    Public Const prmDIV2TITLE As String = "@DIV2TITLE"
    Public Const prmBYOREKITITLE As String = "@BYOREKITITLE"
    Public Const prmDATE1TITLE As String = "@DATE1TITLE"
    Public Const prmDATE2TITLE As String = "@DATE2TITLE"
    Public Const prmDOCTORTITLE As String = "@DOCTORTITLE"
    Public Const prmMNGITEMCMB1TITLE As String = "@MNGITEMCMB1TITLE"
    Public Const prmMNGITEMCMB2TITLE As String = "@MNGITEMCMB2TITLE"
    Public Const prmMNGITEMTEXT1TITLE As String = "@MNGITEMTEXT1TITLE"
    Public Const prmMNGITEMTEXT2TITLE As String = "@MNGITEMTEXT2TITLE"
    Public Const prmMNGITEMCHK1TITLE As String = "@MNGITEMCHK1TITLE"
    Public Const prmMNGITEMCHK2TITLE As String = "@MNGITEMCHK2TITLE"
    Public Const prmMNGITEMCHK3TITLE As String = "@MNGITEMCHK3TITLE"
    Public Const prmMNGITEMCHK4TITLE As String = "@MNGITEMCHK4TITLE"
    Public Const prmMNGITEMTEXT3TITLE As String = "@MNGITEMTEXT3TITLE"

    ''' <summary>
    ''' As in sqlLTI_MNGITEM_RETVALUE, the last updater and the timestamp are values the caller
    ''' binds; the statement does not take the time from the database.
    ''' </summary>
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"


    ''' <summary>
    ''' There are 56 columns and 56 values, and they pair by position. The VALUES rows wrap at
    ''' different points than the column rows, so compare them by count, not line by line. The whole
    ''' string is built from constants at compile time, and only the parameter values change per
    ''' row.
    ''' </summary>
    Public Const sqlIns_LTW_ADDLIST_WORK As String _
    = "INSERT INTO LTW_ADDLIST_WORK(" _
    & "HOST_NM ,PRT_ID ,SORTKEY1 ,MNGITEM_CD ,MNGITEM_NM ," _
    & "MNGITEM_RNM ,BYOREKI_NO ,PATIENT_NO ,PATIENT_NM ,PATIENT_KNM ," _
    & "GENDER_NM ,DIV1_NM ,DIV1_RNM ,DIV2_NM ,DIV2_RNM ," _
    & "DATE1 ,DATE2 ,DOC_STAFF_NM ,FIRSTRECEIVING_DT ,LASTRECEIVING_DT ," _
    & "RECIPIENT_NM ,MNGSTATUS_NM ,MNGSTATUS_RNM ,KEEPLCT_NM ,KEEPLCT_RNM ," _
    & "VOLUMEKEY_NM ,MNGITEMCMB1_NM ,MNGITEMCMB1_RNM ,MNGITEMCMB2_NM ,MNGITEMCMB2_RNM ," _
    & "MNGITEMTEXT1 ,MNGITEMTEXT2 ,MNGITEMCHK1_NM ,MNGITEMCHK2_NM ,MNGITEMCHK3_NM ," _
    & "MNGITEMCHK4_NM ,REMARKS ,USER_NM ,UPDMODE ,DIV1TITLE ," _
    & "DIV2TITLE ,BYOREKITITLE ,DATE1TITLE ,DATE2TITLE ,DOCTORTITLE ," _
    & "MNGITEMCMB1TITLE ,MNGITEMCMB2TITLE ,MNGITEMTEXT1TITLE ,MNGITEMTEXT2TITLE ,MNGITEMCHK1TITLE ," _
    & "MNGITEMCHK2TITLE ,MNGITEMCHK3TITLE ,MNGITEMCHK4TITLE ,MNGITEMTEXT3TITLE ,LASTUPDUSER_CD ," _
    & "LASTUPD_DT  )" _
    & "VALUES(" _
    & "@HOST_NM,@PRT_ID,@SORTKEY1,@MNGITEM_CD,@MNGITEM_NM," _
    & "@MNGITEM_RNM,@BYOREKI_NO,@PATIENT_NO,@PATIENT_NM," _
    & "@PATIENT_KNM,@GENDER_NM,@DIV1_NM,@DIV1_RNM,@DIV2_NM," _
    & "@DIV2_RNM,@DATE1,@DATE2,@DOC_STAFF_NM,@FIRSTRECEIVING_DT," _
    & "@LASTRECEIVING_DT,@RECIPIENT_NM,@MNGSTATUS_NM,@MNGSTATUS_RNM,@KEEPLCT_NM," _
    & "@KEEPLCT_RNM,@VOLUMEKEY_NM,@MNGITEMCMB1_NM,@MNGITEMCMB1_RNM,@MNGITEMCMB2_NM," _
    & "@MNGITEMCMB2_RNM,@MNGITEMTEXT1,@MNGITEMTEXT2,@MNGITEMCHK1_NM,@MNGITEMCHK2_NM," _
    & "@MNGITEMCHK3_NM,@MNGITEMCHK4_NM,@REMARKS,@USER_NM,@UPDMODE," _
    & "@DIV1TITLE,@DIV2TITLE,@BYOREKITITLE,@DATE1TITLE,@DATE2TITLE," _
    & "@DOCTORTITLE,@MNGITEMCMB1TITLE,@MNGITEMCMB2TITLE,@MNGITEMTEXT1TITLE,@MNGITEMTEXT2TITLE," _
    & "@MNGITEMCHK1TITLE,@MNGITEMCHK2TITLE,@MNGITEMCHK3TITLE,@MNGITEMCHK4TITLE,@MNGITEMTEXT3TITLE," _
    & "@LASTUPDUSER_CD,@LASTUPD_DT)"

End Class
''' <summary>
''' Field names and parameters for the lending list print work table. The itm names are used as
''' field keys, and the prm names bind to the insert below.
''' </summary>
Public NotInheritable Class sqlPRINELIN010R020

    ''' <summary>
    ''' SELECTED and UPDATED do not appear in either statement in this class. Several itm values
    ''' follow the parameter naming rather than the work table columns. For example, itmDOC_STAFF_NM
    ''' is "DOC_STAFF_NM", but the column it feeds is DOCTOR_NM.
    ''' </summary>
    Public Const itmSELECTED As String = "SELECTED"
    ''' <summary>
    ''' From here each itm value equals its prm counterpart without the @ sign, so a field key
    ''' becomes a parameter name by prefixing @. itmMNGSTATUS_DSPORDER is the one key whose value
    ''' breaks this pattern.
    ''' </summary>
    Public Const itmHOST_NM As String = "HOST_NM"
    Public Const itmPRT_ID As String = "PRT_ID"
    Public Const itmSORTKEY1 As String = "SORTKEY1"

    Public Const itmMNGITEM_CD As String = "MNGITEM_CD"
    Public Const itmMNGITEM_NM As String = "MNGITEM_NM"
    Public Const itmMNGITEM_RNM As String = "MNGITEM_RNM"
    ''' <summary>
    ''' This class has display order fields for the item, both divisions, the doctor, the recipient,
    ''' the status, the location and both combos. The insert writes each one into a matching
    ''' _DSPORDER column.
    ''' </summary>
    Public Const itmMNGITEM_DSPORDER As String = "MNGITEM_DSPORDER"

    Public Const itmPATIENT_NO As String = "PATIENT_NO"
    Public Const itmBYOREKI_NO As String = "BYOREKI_NO"
    Public Const itmPATIENT_NM As String = "PATIENT_NM"
    Public Const itmPATIENT_KNM As String = "PATIENT_KNM"
    Public Const itmGENDER_CD As String = "GENDER_CD"
    Public Const itmGENDER_NM As String = "GENDER_NM"

    ''' <summary>
    ''' Every captioned group here has both a TITLE and a TITLE_RNM entry, so each caption is
    ''' written in two forms per row. The addition list insert writes a single title per group.
    ''' </summary>
    Public Const itmDIV1TITLE As String = "DIV1TITLE"
    Public Const itmDIV1TITLE_RNM As String = "DIV1TITLE_RNM"
    Public Const itmDIV1_CD As String = "DIV1_CD"
    Public Const itmDIV1_NM As String = "DIV1_NM"
    Public Const itmDIV1_RNM As String = "DIV1_RNM"
    Public Const itmDIV1_DSPORDER As String = "DIV1_DSPORDER"

    Public Const itmDIV2TITLE As String = "DIV2TITLE"
    Public Const itmDIV2TITLE_RNM As String = "DIV2TITLE_RNM"
    Public Const itmDIV2_CD As String = "DIV2_CD"
    Public Const itmDIV2_NM As String = "DIV2_NM"
    Public Const itmDIV2_RNM As String = "DIV2_RNM"
    Public Const itmDIV2_DSPORDER As String = "DIV2_DSPORDER"

    Public Const itmDATE1TITLE As String = "DATE1TITLE"
    Public Const itmDATE1TITLE_RNM As String = "DATE1TITLE_RNM"
    Public Const itmDATE1 As String = "DATE1"

    Public Const itmDATE2TITLE As String = "DATE2TITLE"
    Public Const itmDATE2TITLE_RNM As String = "DATE2TITLE_RNM"
    Public Const itmDATE2 As String = "DATE2"

    ''' <summary>
    ''' Of these three keys, only DOCTOR_CD keeps its name in the table. DOC_STAFF_NM goes to
    ''' DOCTOR_NM and DOC_DSPORDER goes to DOCTOR_DSPORDER.
    ''' </summary>
    Public Const itmDOCTOR_CD As String = "DOCTOR_CD"
    Public Const itmDOC_STAFF_NM As String = "DOC_STAFF_NM"
    Public Const itmDOC_DSPORDER As String = "DOC_DSPORDER"
    Public Const itmFIRSTRECEIVING_DT As String = "FIRSTRECEIVING_DT"
    Public Const itmLASTRECEIVING_DT As String = "LASTRECEIVING_DT"

    ''' <summary>
    ''' The recipient group uses the REP_ prefix for its name and order, which the insert writes to
    ''' RECIPIENT_NM and RECIPIENT_DSPORDER. Only RECIPIENT_CD uses the column's own name.
    ''' </summary>
    Public Const itmRECIPIENT_CD As String = "RECIPIENT_CD"
    Public Const itmREP_STAFF_NM As String = "REP_STAFF_NM"
    Public Const itmREP_DSPORDER As String = "REP_DSPORDER"
    Public Const itmMNGSTATUS_CD As String = "MNGSTATUS_CD"
    Public Const itmMNGSTATUS_NM As String = "MNGSTATUS_NM"
    Public Const itmMNGSTATUS_RNM As String = "MNGSTATUS_RNM"
    ''' <summary>
    ''' The value STATUS_DSPORDER drops the MNG prefix that both prmMNGSTATUS_DSPORDER and the
    ''' MNGSTATUS_DSPORDER column carry. A lookup must use this constant, because a key built by
    ''' removing @ from the parameter name will not match.
    ''' </summary>
    Public Const itmMNGSTATUS_DSPORDER As String = "STATUS_DSPORDER"

    Public Const itmKEEPLCT_CD As String = "KEEPLCT_CD"
    Public Const itmKEEPLCT_NM As String = "KEEPLCT_NM"
    Public Const itmKEEPLCT_RNM As String = "KEEPLCT_RNM"
    Public Const itmKEEPLCT_DSPORDER As String = "KEEPLCT_DSPORDER"

    ''' <summary>
    ''' By position in the insert, VOLUMEKEY goes to the VOLUMEKEY column and VOLUMEKEY_PARENT goes
    ''' to VOLUMEKEY_NM.
    ''' </summary>
    Public Const itmVOLUMEKEY As String = "VOLUMEKEY"
    Public Const itmVOLUMEKEY_PARENT As String = "VOLUMEKEY_PARENT"

    Public Const itmMNGITEMCMB1TITLE As String = "MNGITEMCMB1TITLE"
    Public Const itmMNGITEMCMB1TITLE_RNM As String = "MNGITEMCMB1TITLE_RNM"
    ''' <summary>
    ''' MNGITEMCMB1 fills MNGITEMCMB1_CD, and the three LENDCMB1 fields fill MNGITEMCMB1_NM, _RNM
    ''' and _DSPORDER. The MNGITEMCMB2 group below maps the same way.
    ''' </summary>
    Public Const itmMNGITEMCMB1 As String = "MNGITEMCMB1"
    Public Const itmLENDCMB1_NM As String = "LENDCMB1_NM"
    Public Const itmLENDCMB1_RNM As String = "LENDCMB1_RNM"
    Public Const itmLENDCMB1_DSPORDER As String = "LENDCMB1_DSPORDER"

    Public Const itmMNGITEMCMB2TITLE As String = "MNGITEMCMB2TITLE"
    Public Const itmMNGITEMCMB2TITLE_RNM As String = "MNGITEMCMB2TITLE_RNM"
    Public Const itmMNGITEMCMB2 As String = "MNGITEMCMB2"
    Public Const itmLENDCMB2_NM As String = "LENDCMB2_NM"
    Public Const itmLENDCMB2_RNM As String = "LENDCMB2_RNM"
    Public Const itmLENDCMB2_DSPORDER As String = "LENDCMB2_DSPORDER"

    Public Const itmMNGITEMTEXT1 As String = "MNGITEMTEXT1"
    Public Const itmMNGITEMTEXT1TITLE As String = "MNGITEMTEXT1TITLE"
    Public Const itmMNGITEMTEXT1TITLE_RNM As String = "MNGITEMTEXT1TITLE_RNM"
    Public Const itmMNGITEMTEXT2 As String = "MNGITEMTEXT2"
    Public Const itmMNGITEMTEXT2TITLE As String = "MNGITEMTEXT2TITLE"
    Public Const itmMNGITEMTEXT2TITLE_RNM As String = "MNGITEMTEXT2TITLE_RNM"

    Public Const itmMNGITEMCHK1TITLE As String = "MNGITEMCHK1TITLE"
    Public Const itmMNGITEMCHK1TITLE_RNM As String = "MNGITEMCHK1TITLE_RNM"
    ''' <summary>
    ''' Each check item carries three caption fields, TITLE, TITLE_RNM and TITLE1, plus its value,
    ''' all written to columns of the same names.
    ''' </summary>
    Public Const itmMNGITEMCHK1TITLE1 As String = "MNGITEMCHK1TITLE1"
    Public Const itmMNGITEMCHK1 As String = "MNGITEMCHK1"

    Public Const itmMNGITEMCHK2TITLE As String = "MNGITEMCHK2TITLE"
    Public Const itmMNGITEMCHK2TITLE_RNM As String = "MNGITEMCHK2TITLE_RNM"
    Public Const itmMNGITEMCHK2TITLE1 As String = "MNGITEMCHK2TITLE1"
    Public Const itmMNGITEMCHK2 As String = "MNGITEMCHK2"

    Public Const itmMNGITEMCHK3TITLE As String = "MNGITEMCHK3TITLE"
    Public Const itmMNGITEMCHK3TITLE_RNM As String = "MNGITEMCHK3TITLE_RNM"
    Public Const itmMNGITEMCHK3TITLE1 As String = "MNGITEMCHK3TITLE1"
    Public Const itmMNGITEMCHK3 As String = "MNGITEMCHK3"

    Public Const itmMNGITEMCHK4TITLE As String = "MNGITEMCHK4TITLE"
    Public Const itmMNGITEMCHK4TITLE_RNM As String = "MNGITEMCHK4TITLE_RNM"
    Public Const itmMNGITEMCHK4TITLE1 As String = "MNGITEMCHK4TITLE1"
    Public Const itmMNGITEMCHK4 As String = "MNGITEMCHK4"

    Public Const itmREMARKS As String = "REMARKS"
    Public Const itmLASTUPDUSER_CD As String = "LASTUPDUSER_CD"
    Public Const itmLASTUPD_DT As String = "LASTUPD_DT"
    Public Const itmUPDATED As String = "UPDATED"

    Public Const prmHOST_NM As String = "@HOST_NM"
    Public Const prmPRT_ID As String = "@PRT_ID"
    Public Const prmSORTKEY1 As String = "@SORTKEY1"

    Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
    Public Const prmMNGITEM_NM As String = "@MNGITEM_NM"
    Public Const prmMNGITEM_RNM As String = "@MNGITEM_RNM"
    ''' <summary>
    ''' SqlClient matches parameters by name, so the order in which values are added to a command
    ''' does not matter. Only the order of placeholders against columns in the statement decides
    ''' where each value lands.
    ''' </summary>
    Public Const prmMNGITEM_DSPORDER As String = "@MNGITEM_DSPORDER"

    Public Const prmPATIENT_NO As String = "@PATIENT_NO"
    Public Const prmBYOREKI_NO As String = "@BYOREKI_NO"
    Public Const prmPATIENT_NM As String = "@PATIENT_NM"
    Public Const prmPATIENT_KNM As String = "@PATIENT_KNM"
    Public Const prmGENDER_CD As String = "@GENDER_CD"
    Public Const prmGENDER_NM As String = "@GENDER_NM"

    Public Const prmDIV1TITLE As String = "@DIV1TITLE"
    Public Const prmDIV1TITLE_RNM As String = "@DIV1TITLE_RNM"
    Public Const prmDIV1_CD As String = "@DIV1_CD"
    Public Const prmDIV1_NM As String = "@DIV1_NM"
    Public Const prmDIV1_RNM As String = "@DIV1_RNM"
    Public Const prmDIV1_DSPORDER As String = "@DIV1_DSPORDER"

    Public Const prmDIV2TITLE As String = "@DIV2TITLE"
    Public Const prmDIV2TITLE_RNM As String = "@DIV2TITLE_RNM"
    Public Const prmDIV2_CD As String = "@DIV2_CD"
    Public Const prmDIV2_NM As String = "@DIV2_NM"
    Public Const prmDIV2_RNM As String = "@DIV2_RNM"
    Public Const prmDIV2_DSPORDER As String = "@DIV2_DSPORDER"

    Public Const prmDATE1TITLE As String = "@DATE1TITLE"
    Public Const prmDATE1TITLE_RNM As String = "@DATE1TITLE_RNM"
    Public Const prmDATE1 As String = "@DATE1"

    Public Const prmDATE2TITLE As String = "@DATE2TITLE"
    Public Const prmDATE2TITLE_RNM As String = "@DATE2TITLE_RNM"
    Public Const prmDATE2 As String = "@DATE2"

    Public Const prmDOCTOR_CD As String = "@DOCTOR_CD"
    Public Const prmDOC_STAFF_NM As String = "@DOC_STAFF_NM"
    Public Const prmDOC_DSPORDER As String = "@DOC_DSPORDER"
    Public Const prmFIRSTRECEIVING_DT As String = "@FIRSTRECEIVING_DT"
    Public Const prmLASTRECEIVING_DT As String = "@LASTRECEIVING_DT"

    Public Const prmRECIPIENT_CD As String = "@RECIPIENT_CD"
    Public Const prmREP_STAFF_NM As String = "@REP_STAFF_NM"
    Public Const prmREP_DSPORDER As String = "@REP_DSPORDER"
    Public Const prmMNGSTATUS_CD As String = "@MNGSTATUS_CD"
    Public Const prmMNGSTATUS_NM As String = "@MNGSTATUS_NM"
    Public Const prmMNGSTATUS_RNM As String = "@MNGSTATUS_RNM"
    Public Const prmMNGSTATUS_DSPORDER As String = "@MNGSTATUS_DSPORDER"

    Public Const prmKEEPLCT_CD As String = "@KEEPLCT_CD"
    Public Const prmKEEPLCT_NM As String = "@KEEPLCT_NM"
    Public Const prmKEEPLCT_RNM As String = "@KEEPLCT_RNM"
    Public Const prmKEEPLCT_DSPORDER As String = "@KEEPLCT_DSPORDER"

    Public Const prmVOLUMEKEY As String = "@VOLUMEKEY"
    Public Const prmVOLUMEKEY_PARENT As String = "@VOLUMEKEY_PARENT"

    Public Const prmMNGITEMCMB1TITLE As String = "@MNGITEMCMB1TITLE"
    Public Const prmMNGITEMCMB1TITLE_RNM As String = "@MNGITEMCMB1TITLE_RNM"
    Public Const prmMNGITEMCMB1 As String = "@MNGITEMCMB1"
    Public Const prmLENDCMB1_NM As String = "@LENDCMB1_NM"
    Public Const prmLENDCMB1_RNM As String = "@LENDCMB1_RNM"
    Public Const prmLENDCMB1_DSPORDER As String = "@LENDCMB1_DSPORDER"

    Public Const prmMNGITEMCMB2TITLE As String = "@MNGITEMCMB2TITLE"
    Public Const prmMNGITEMCMB2TITLE_RNM As String = "@MNGITEMCMB2TITLE_RNM"
    Public Const prmMNGITEMCMB2 As String = "@MNGITEMCMB2"
    Public Const prmLENDCMB2_NM As String = "@LENDCMB2_NM"
    Public Const prmLENDCMB2_RNM As String = "@LENDCMB2_RNM"
    Public Const prmLENDCMB2_DSPORDER As String = "@LENDCMB2_DSPORDER"

    ''' <summary>
    ''' The text group lists MNGITEMTEXT1 before its titles, the reverse of the combo and check
    ''' groups. The insert follows the same order, so keep both of its lists in step when moving
    ''' entries.
    ''' </summary>
    Public Const prmMNGITEMTEXT1 As String = "@MNGITEMTEXT1"
    Public Const prmMNGITEMTEXT1TITLE As String = "@MNGITEMTEXT1TITLE"
    Public Const prmMNGITEMTEXT1TITLE_RNM As String = "@MNGITEMTEXT1TITLE_RNM"
    Public Const prmMNGITEMTEXT2 As String = "@MNGITEMTEXT2"

    Public Const prmMNGITEMTEXT2TITLE As String = "@MNGITEMTEXT2TITLE"
    Public Const prmMNGITEMTEXT2TITLE_RNM As String = "@MNGITEMTEXT2TITLE_RNM"

    Public Const prmMNGITEMCHK1TITLE As String = "@MNGITEMCHK1TITLE"
    Public Const prmMNGITEMCHK1TITLE_RNM As String = "@MNGITEMCHK1TITLE_RNM"
    Public Const prmMNGITEMCHK1TITLE1 As String = "@MNGITEMCHK1TITLE1"
    Public Const prmMNGITEMCHK1 As String = "@MNGITEMCHK1"

    Public Const prmMNGITEMCHK2TITLE As String = "@MNGITEMCHK2TITLE"
    Public Const prmMNGITEMCHK2TITLE_RNM As String = "@MNGITEMCHK2TITLE_RNM"
    Public Const prmMNGITEMCHK2TITLE1 As String = "@MNGITEMCHK2TITLE1"
    Public Const prmMNGITEMCHK2 As String = "@MNGITEMCHK2"

    Public Const prmMNGITEMCHK3TITLE As String = "@MNGITEMCHK3TITLE"
    Public Const prmMNGITEMCHK3TITLE_RNM As String = "@MNGITEMCHK3TITLE_RNM"
    Public Const prmMNGITEMCHK3TITLE1 As String = "@MNGITEMCHK3TITLE1"
    Public Const prmMNGITEMCHK3 As String = "@MNGITEMCHK3"

    Public Const prmMNGITEMCHK4TITLE As String = "@MNGITEMCHK4TITLE"
    Public Const prmMNGITEMCHK4TITLE_RNM As String = "@MNGITEMCHK4TITLE_RNM"
    Public Const prmMNGITEMCHK4TITLE1 As String = "@MNGITEMCHK4TITLE1"
    Public Const prmMNGITEMCHK4 As String = "@MNGITEMCHK4"

    ''' <summary>
    ''' REMARKS and the two update columns close both lists. As in the other inserts in this
    ''' document, the caller supplies LASTUPD_DT.
    ''' </summary>
    Public Const prmREMARKS As String = "@REMARKS"
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"

    Public Const sqlIns_LENDING_LIST_Work As String _
        = "INSERT INTO LTW_LENDING_LIST_WORK(HOST_NM" _
& ",PRT_ID" _
& ",SORTKEY1" _
& ",MNGITEM_CD" _
& ",MNGITEM_NM" _
& ",MNGITEM_RNM" _
& ",MNGITEM_DSPORDER" _
& ",PATIENT_NO" _
& ",BYOREKI_NO" _
& ",PATIENT_NM" _
& ",PATIENT_KNM" _
& ",GENDER_CD" _
& ",GENDER_NM" _
& ",DIV1TITLE" _
& ",DIV1TITLE_RNM" _
& ",DIV1_CD" _
& ",DIV1_NM" _
& ",DIV1_RNM" _
& ",DIV1_DSPORDER" _
& ",DIV2TITLE" _
& ",DIV2TITLE_RNM" _
& ",DIV2_CD" _
& ",DIV2_NM" _
& ",DIV2_RNM" _
& ",DIV2_DSPORDER" _
& ",DATE1TITLE" _
& ",DATE1TITLE_RNM" _
& ",DATE1" _
& ",DATE2TITLE" _
& ",DATE2TITLE_RNM" _
& ",DATE2" _
& ",DOCTOR_CD" _
& ",DOCTOR_NM" _
& ",DOCTOR_DSPORDER" _
& ",FIRSTRECEIVING_DT" _
& ",LASTRECEIVING_DT" _
& ",RECIPIENT_CD" _
& ",RECIPIENT_NM" _
& ",RECIPIENT_DSPORDER" _
& ",MNGSTATUS_CD" _
& ",MNGSTATUS_NM" _
& ",MNGSTATUS_RNM" _
& ",MNGSTATUS_DSPORDER" _
& ",KEEPLCT_CD" _
& ",KEEPLCT_NM" _
& ",KEEPLCT_RNM" _
& ",KEEPLCT_DSPORDER" _
& ",VOLUMEKEY" _
& ",VOLUMEKEY_NM" _
& ",MNGITEMCMB1TITLE" _
& ",MNGITEMCMB1TITLE_RNM" _
& ",MNGITEMCMB1_CD" _
& ",MNGITEMCMB1_NM" _
& ",MNGITEMCMB1_RNM" _
& ",MNGITEMCMB1_DSPORDER" _
& ",MNGITEMCMB2TITLE" _
& ",MNGITEMCMB2TITLE_RNM" _
& ",MNGITEMCMB2_CD" _
& ",MNGITEMCMB2_NM" _
& ",MNGITEMCMB2_RNM" _
& ",MNGITEMCMB2_DSPORDER" _
& ",MNGITEMTEXT1" _
& ",MNGITEMTEXT1TITLE" _
& ",MNGITEMTEXT1TITLE_RNM" _
& ",MNGITEMTEXT2" _
& ",MNGITEMTEXT2TITLE" _
& ",MNGITEMTEXT2TITLE_RNM" _
& ",MNGITEMCHK1TITLE" _
& ",MNGITEMCHK1TITLE_RNM" _
& ",MNGITEMCHK1TITLE1" _
& ",MNGITEMCHK1" _
& ",MNGITEMCHK2TITLE" _
& ",MNGITEMCHK2TITLE_RNM" _
& ",MNGITEMCHK2TITLE1" _
& ",MNGITEMCHK2" _
& ",MNGITEMCHK3TITLE" _
& ",MNGITEMCHK3TITLE_RNM" _
& ",MNGITEMCHK3TITLE1" _
& ",MNGITEMCHK3" _
& ",MNGITEMCHK4TITLE" _
& ",MNGITEMCHK4TITLE_RNM" _
& ",MNGITEMCHK4TITLE1" _
& ",MNGITEMCHK4" _
& ",REMARKS" _
& ",LASTUPDUSER_CD" _
& ",LASTUPD_DT)" _
& "VALUES(" _
& "@HOST_NM" _
& ",@PRT_ID" _
& ",@SORTKEY1" _
& ",@MNGITEM_CD" _
& ",@MNGITEM_NM" _
& ",@MNGITEM_RNM" _
& ",@MNGITEM_DSPORDER" _
& ",@PATIENT_NO" _
& ",@BYOREKI_NO" _
& ",@PATIENT_NM" _
& ",@PATIENT_KNM" _
& ",@GENDER_CD" _
& ",@GENDER_NM" _
& ",@DIV1TITLE" _
& ",@DIV1TITLE_RNM" _
& ",@DIV1_CD" _
& ",@DIV1_NM" _
& ",@DIV1_RNM" _
& ",@DIV1_DSPORDER" _
& ",@DIV2TITLE" _
& ",@DIV2TITLE_RNM" _
& ",@DIV2_CD" _
& ",@DIV2_NM" _
& ",@DIV2_RNM" _
& ",@DIV2_DSPORDER" _
& ",@DATE1TITLE" _
& ",@DATE1TITLE_RNM" _
& ",@DATE1" _
& ",@DATE2TITLE" _
& ",@DATE2TITLE_RNM" _
& ",@DATE2" _
& ",@DOCTOR_CD" _
& ",@DOC_STAFF_NM" _
& ",@DOC_DSPORDER" _
& ",@FIRSTRECEIVING_DT" _
& ",@LASTRECEIVING_DT" _
& ",@RECIPIENT_CD" _
& ",@REP_STAFF_NM" _
& ",@REP_DSPORDER" _
& ",@MNGSTATUS_CD" _
& ",@MNGSTATUS_NM" _
& ",@MNGSTATUS_RNM" _
& ",@MNGSTATUS_DSPORDER" _
& ",@KEEPLCT_CD" _
& ",@KEEPLCT_NM" _
& ",@KEEPLCT_RNM" _
& ",@KEEPLCT_DSPORDER" _
& ",@VOLUMEKEY" _
& ",@VOLUMEKEY_PARENT" _
& ",@MNGITEMCMB1TITLE" _
& ",@MNGITEMCMB1TITLE_RNM" _
& ",@MNGITEMCMB1" _
& ",@LENDCMB1_NM" _
& ",@LENDCMB1_RNM" _
& ",@LENDCMB1_DSPORDER" _
& ",@MNGITEMCMB2TITLE" _
& ",@MNGITEMCMB2TITLE_RNM" _
& ",@MNGITEMCMB2" _
& ",@LENDCMB2_NM" _
& ",@LENDCMB2_RNM" _
& ",@LENDCMB2_DSPORDER" _
& ",@MNGITEMTEXT1" _
& ",@MNGITEMTEXT1TITLE" _
& ",@MNGITEMTEXT1TITLE_RNM" _
& ",@MNGITEMTEXT2" _
& ",@MNGITEMTEXT2TITLE" _
& ",@MNGITEMTEXT2TITLE_RNM" _
& ",@MNGITEMCHK1TITLE" _
& ",@MNGITEMCHK1TITLE_RNM" _
& ",@MNGITEMCHK1TITLE1" _
& ",@MNGITEMCHK1" _
& ",@MNGITEMCHK2TITLE" _
& ",@MNGITEMCHK2TITLE_RNM" _
& ",@MNGITEMCHK2TITLE1" _
& ",@MNGITEMCHK2" _
& ",@MNGITEMCHK3TITLE" _
& ",@MNGITEMCHK3TITLE_RNM" _
& ",@MNGITEMCHK3TITLE1" _
& ",@MNGITEMCHK3" _
& ",@MNGITEMCHK4TITLE" _
& ",@MNGITEMCHK4TITLE_RNM" _
& ",@MNGITEMCHK4TITLE1" _
& ",@MNGITEMCHK4" _
& ",@REMARKS" _
& ",@LASTUPDUSER_CD" _
& ",@LASTUPD_DT)"

    ''' <summary>
    ''' This removes only the rows for one HOST_NM and PRT_ID pair, so rows written by other hosts
    ''' or for other print IDs are kept. Rows left by an earlier run with the same pair stay in the
    ''' table until this runs. Run it before inserting new rows, or the old and new rows are printed
    ''' together.
    ''' </summary>
    Public Const sqlDel_LENDING_LIST_Work As String _
= "DELETE FROM LTW_LENDING_LIST_WORK" _
& " WHERE HOST_NM=@HOST_NM" _
& " AND PRT_ID=@PRT_ID"

End Class

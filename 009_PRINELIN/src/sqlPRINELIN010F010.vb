Option Explicit On

''' <summary>
''' SQL text for the screen, plus the column names (itm) and parameter names (prm) it uses. Each itm
''' value must equal a column name or alias that a query returns, and each prm value must equal an @
''' name in the query text; nothing checks either. A list query is built from a base text, an
''' optional _FromSearch join, a _Where part, condition fragments and an _ORDER part.
''' </summary>
Public NotInheritable Class sqlPRINELIN010F010

    ''' <summary>
    ''' These are computed columns of the display queries, not table columns. Each query fixes their
    ''' values: UPDATED, for example, is 1 in strSqlSelAddMeisai and strSqlChkAddMeisai and 0 in the
    ''' others.
    ''' </summary>
    Public Const itmSELECTED As String = "SELECTED"
    Public Const itmUPDATED As String = "UPDATED"
    Public Const itmLENDCAP As String = "LENDCAP"
    ''' <summary>
    ''' PROCDIV holds a fixed one-character literal in strSqlSelAddMeisai and an empty string in
    ''' every other display query. A non-empty value therefore marks a row read through the
    ''' add-detail query.
    ''' </summary>
    Public Const itmPROCDIV As String = "PROCDIV"
    ''' <summary>
    ''' In strSqlSelBack and strSqlSelLendUpd this column comes from LI rather than MII. The INNER
    ''' JOIN on the full item key makes the two equal, so the same name reads the same value in
    ''' every list.
    ''' </summary>
    Public Const itmPATIENT_NO As String = "PATIENT_NO"
    ''' <summary>
    ''' Every display query takes the name through an INNER JOIN to XTI_BASICINFO. An item or
    ''' lending row whose PATIENT_NO has no basic-info row is left out of the list, rather than
    ''' shown with a NULL name.
    ''' </summary>
    Public Const itmPATIENT_NM As String = "PATIENT_NM"
    ''' <summary>
    ''' MNGITEM_CD scopes most master lookups. The DIV, status, keep-location and combo masters are
    ''' each joined on it together with their own code, so a name depends on the pair and not on the
    ''' code alone.
    ''' </summary>
    Public Const itmMNGITEM_CD As String = "MNGITEM_CD"
    ''' <summary>
    ''' The short name comes from a LEFT JOIN to LTM_MNGITEM, so it is DBNull when the item code has
    ''' no master row; the row itself stays in the list.
    ''' </summary>
    Public Const itmMNGITEM_RNM As String = "MNGITEM_RNM"
    ''' <summary>
    ''' SERIAL_NO numbers items within one PATIENT_NO and MNGITEM_CD pair, and strSqlMaxSerialNo
    ''' returns the highest in use. It is also the value that other rows hold in VOLUMEKEY. The list
    ''' orders sort it descending within an item, but strSqlChkAddMeisai sorts it ascending.
    ''' </summary>
    Public Const itmSERIAL_NO As String = "SERIAL_NO"
    ''' <summary>
    ''' Only strSqlSelBack and strSqlSelLendUpd read LENDSERIAL_NO from LTI_LENDINFO. The item-based
    ''' lists fix it at 0, the same value strSqlMaxLendSerialNo gives for an item never lent.
    ''' strSqlUpdBack and strSqlUpdLendUpd need the real value to find their row, so only rows from
    ''' those two lists carry one they can use.
    ''' </summary>
    Public Const itmLENDSERIAL_NO As String = "LENDSERIAL_NO"
    ''' <summary>
    ''' BYOREKI_NO is written either on one row, by strSqlRcvMngItmInfo_Single or
    ''' strSqlUpdMngItmInfo, or across a whole volume group, by strSqlRcvByoreki_No or
    ''' strSqlUpdByoreki_No. Rows of one group can therefore hold different numbers if only the
    ''' single-row form runs.
    ''' </summary>
    Public Const itmBYOREKI_NO As String = "BYOREKI_NO"
    ''' <summary>
    ''' SLIP_CD is '' in the item-based lists. In strSqlSelLend it is the highest SLIP_CD among the
    ''' item's issued, unreturned lendings, and DBNull when there is none. In strSqlSelBack and
    ''' strSqlSelLendUpd it is the lending's own slip.
    ''' </summary>
    Public Const itmSLIP_CD As String = "SLIP_CD"
    Public Const itmDIV1_CD As String = "DIV1_CD"
    Public Const itmDIV1_RNM As String = "DIV1_RNM"
    Public Const itmDIV2_CD As String = "DIV2_CD"
    ''' <summary>
    ''' Built the same way as DIV1_RNM, from DIV2TEXT_FLG, DIV2_CD and LTM_DIV2.DIV2_RNM, and with
    ''' the same two flag parameters.
    ''' </summary>
    Public Const itmDIV2_RNM As String = "DIV2_RNM"
    ''' <summary>
    ''' The display queries return DATE1 and DATE2 as text through CONVERT style 111, which gives
    ''' yyyy/mm/dd, and as '' when NULL. The column is therefore a string, not a date.
    ''' sqlMnginfo_Patient returns the raw columns instead.
    ''' </summary>
    Public Const itmDATE1 As String = "DATE1"
    Public Const itmDATE2 As String = "DATE2"
    ''' <summary>
    ''' DOCTOR_CD is joined to XTM_STAFF as SF for the doctor's name. strSqlSelAddMeisai,
    ''' strSqlChkAddMeisai, strSqlSelRcv and strSqlSelUpd also return SF.STAFF_CD and SF.DSPORDER.
    ''' strSqlSelLend, strSqlSelBack and strSqlSelLendUpd return '' and 0 for those two.
    ''' </summary>
    Public Const itmDOCTOR_CD As String = "DOCTOR_CD"

    Public Const itmMNGITEMCMB1 As String = "MNGITEMCMB1"
    ''' <summary>
    ''' Alias of V.CMBCNT_RNM in the display queries and sqlMnginfo_Patient. itmMNGITEMCMB1_RNM has
    ''' different text and does not name this alias.
    ''' </summary>
    Public Const itmMNGCMB1_RNM As String = "MNGCMB1_RNM"
    Public Const itmMNGITEMCMB2 As String = "MNGITEMCMB2"
    Public Const itmMNGCMB2_RNM As String = "MNGCMB2_RNM"

    Public Const itmSTAFF_NM As String = "STAFF_NM"
    ''' <summary>
    ''' ISSUE_DT carries a real date, as yyyy/mm/dd text, only in strSqlSelBack and
    ''' strSqlSelLendUpd; the item-based lists return ''.
    ''' </summary>
    Public Const itmISSUE_DT As String = "ISSUE_DT"
    ''' <summary>
    ''' LENDAIM_RNM comes from LTM_LENDAIM through a LEFT JOIN in the two lending lists, so an aim
    ''' code with no master row shows DBNull. The item lists return '' for both aim columns.
    ''' </summary>
    Public Const itmLENDAIM_CD As String = "LENDAIM_CD"
    Public Const itmLENDAIM_RNM As String = "LENDAIM_RNM"
    ''' <summary>
    ''' KEEPLCT_RNM and MNGSTATUS_RNM come from masters keyed by MNGITEM_CD as well as by the code,
    ''' so the same code can carry a different name under a different managed item.
    ''' </summary>
    Public Const itmKEEPLCT_CD As String = "KEEPLCT_CD"
    Public Const itmKEEPLCT_RNM As String = "KEEPLCT_RNM"
    ''' <summary>
    ''' The status master row joined for MNGSTATUS_CD also supplies FIXED_CD1 and FIXED_CD2, which
    ''' strSqlSelRcv_MNGSTATUS_CD, strSqlSelLend_Where and the LENDCAP expressions compare. Changing
    ''' MNGSTATUS_CD, for example through strSqlUpdMngStatus_CD, can therefore move a row into or
    ''' out of those lists.
    ''' </summary>
    Public Const itmMNGSTATUS_CD As String = "MNGSTATUS_CD"
    Public Const itmMNGSTATUS_RNM As String = "MNGSTATUS_RNM"
    ''' <summary>
    ''' LCT_CD and LCT_NM are both stored in LTI_LENDINFO, so the lending lists read the name from
    ''' the lending row itself and not from a master.
    ''' </summary>
    Public Const itmLCT_CD As String = "LCT_CD"
    Public Const itmLCT_NM As String = "LCT_NM"
    Public Const itmSTAFFDIV_CD As String = "STAFFDIV_CD"
    Public Const itmSTAFFDIV_RNM As String = "STAFFDIV_RNM"
    ''' <summary>
    ''' BORROWER_CD and BORROWER_NM are likewise both stored on the lending row; the item lists
    ''' return '' for both.
    ''' </summary>
    Public Const itmBORROWER_CD As String = "BORROWER_CD"
    Public Const itmBORROWER_NM As String = "BORROWER_NM"
    ''' <summary>
    ''' Text in yyyy/mm/dd form, from LI.EXPECTBACK_DT in the two lending lists; '' in the others
    ''' and when the date is NULL.
    ''' </summary>
    Public Const itmEXPECTBACK_DT As String = "EXPECTBACK_DT"
    ''' <summary>
    ''' URGEDBACK_DT is written by strSqlInsLend and read by strSqlSelLendInfoOneRec and the
    ''' open-lending queries; none of the display lists returns a column with this name.
    ''' </summary>
    Public Const itmURGEDBACK_DT As String = "URGEDBACK_DT"
    ''' <summary>
    ''' VOLUMEKEY holds the SERIAL_NO of another row of the same patient and item, the row that
    ''' heads the group. It is NULL on the head itself and on rows outside any group.
    ''' strSqlRcvByoreki_No, strSqlUpdByoreki_No and the VOLUMEKEY_NM expressions all read it this
    ''' way.
    ''' </summary>
    Public Const itmVOLUMEKEY As String = "VOLUMEKEY"
    Public Const itmVOLUMEKEY_NM As String = "VOLUMEKEY_NM"
    ''' <summary>
    ''' Each INSERT and UPDATE in this class writes LASTUPD_DT together with LASTUPDUSER_CD; the
    ''' DELETE statements leave nothing behind to stamp.
    ''' </summary>
    Public Const itmLASTUPD_DT As String = "LASTUPD_DT"
    ''' <summary>
    ''' The value is the RSF_STAFF_CD alias used by the display queries, not the RECIPIENT_CD
    ''' column.
    ''' </summary>
    Public Const itmRECV_STAFF_CD As String = "RSF_STAFF_CD"
    ''' <summary>
    ''' Comes from the same XTM_STAFF join as RSF_STAFF_CD, on RECIPIENT_CD; both are DBNull when
    ''' the code has no staff row.
    ''' </summary>
    Public Const itmRECV_STAFF_NM As String = "RSF_STAFF_NM"
    ''' <summary>
    ''' Same value as itmFIRSTRECEIVING_DT, and itmLASTRECEV_DT equals itmLASTRECEIVING_DT. Each
    ''' pair names the same column.
    ''' </summary>
    Public Const itmFIRSTRECV_DT As String = "FIRSTRECEIVING_DT"
    Public Const itmLASTRECEV_DT As String = "LASTRECEIVING_DT"
    Public Const itmLENDCMB1TITLE_NM As String = "LENDCMB1TITLE_NM"
    Public Const itmLENDCMB2TITLE_NM As String = "LENDCMB2TITLE_NM"
    Public Const itmLENDTEXT1TITLE_NM As String = "LENDTEXT1TITLE_NM"
    Public Const itmLENDTEXT2TITLE_NM As String = "LENDTEXT2TITLE_NM"
    Public Const itmLENDCHK1TITLE_NM As String = "LENDCHK1TITLE_NM"
    Public Const itmLENDCHK2TITLE_NM As String = "LENDCHK2TITLE_NM"

    ''' <summary>
    ''' These name the columns of strSqlSelLTI_MNGITEM_RETVALUE, whose rows are filtered by USER_CD
    ''' and SCREEN_CD and sorted by MNGITEM_CD, then OBJECT_NM.
    ''' </summary>
    Public Const itmUSER_CD As String = "USER_CD"
    Public Const itmSCREEN_CD As String = "SCREEN_CD"
    Public Const itmOBJECT_NM As String = "OBJECT_NM"
    ''' <summary>
    ''' SAVE_FLG and START_FLG come back as stored, with no conversion in the query.
    ''' </summary>
    Public Const itmSAVE_FLG As String = "SAVE_FLG"
    Public Const itmSTART_FLG As String = "START_FLG"
    ''' <summary>
    ''' Alias of SF.DSPORDER in the lists that select the doctor's staff code. strSqlSelLend,
    ''' strSqlSelBack and strSqlSelLendUpd return 0 instead, so every row of those lists has the
    ''' same value.
    ''' </summary>
    Public Const itmSTAFF_DSPORDER As String = "STAFF_DSPORDER"


    Public Const prmITEMFREECMB1 As String = "@ITEMFREECMB1"
    Public Const prmITEMFREECMB2 As String = "@ITEMFREECMB2"
    Public Const prmSELECTED As String = "@SELECTED"
    Public Const prmSEARCHNO As String = "@SEARCHNO"
    Public Const prmPATIENT_NO As String = "@PATIENT_NO"
    Public Const prmMNGITEM_CD As String = "@MNGITEM_CD"
    Public Const prmSERIAL_NO As String = "@SERIAL_NO"
    Public Const prmBYOREKI_NO As String = "@BYOREKI_NO"
    Public Const prmDIV1_CD As String = "@DIV1_CD"
    Public Const prmDIV2_CD As String = "@DIV2_CD"
    Public Const prmFIRSTRECEIVING_DT As String = "@FIRSTRECEIVING_DT"
    Public Const prmLASTRECEIVING_DT As String = "@LASTRECEIVING_DT"
    Public Const prmRECIPIENT_CD As String = "@RECIPIENT_CD"
    Public Const prmKEEPLCT_CD As String = "@KEEPLCT_CD"
    Public Const prmMNGSTATUS_CD As String = "@MNGSTATUS_CD"
    Public Const prmREMARKS As String = "@REMARKS"
    ''' <summary>
    ''' DATE1 and DATE2 are stored from these parameters as given, and the display queries turn them
    ''' back into yyyy/mm/dd text.
    ''' </summary>
    Public Const prmDATE1 As String = "@DATE1"
    Public Const prmDATE2 As String = "@DATE2"
    Public Const prmDOCTOR_CD As String = "@DOCTOR_CD"

    ''' <summary>
    ''' The combo codes written here are later matched against LTM_LENDCMB.CMB_CD to find their
    ''' names.
    ''' </summary>
    Public Const prmMNGITEMCMB1 As String = "@MNGITEMCMB1"
    Public Const prmMNGITEMCMB2 As String = "@MNGITEMCMB2"

    ''' <summary>
    ''' The text columns are copied straight from these parameters by the insert and the two
    ''' single-row updates. The multi-row receiving updates leave them unchanged.
    ''' </summary>
    Public Const prmMNGITEMTEXT1 As String = "@MNGITEMTEXT1"
    Public Const prmMNGITEMTEXT2 As String = "@MNGITEMTEXT2"

    ''' <summary>
    ''' The four check columns are written by the insert and the single-row updates only.
    ''' strSqlRcvMngItmInfo_Multi1 and _Multi2 leave them as they were.
    ''' </summary>
    Public Const prmMNGITEMCHK1 As String = "@MNGITEMCHK1"
    Public Const prmMNGITEMCHK2 As String = "@MNGITEMCHK2"
    Public Const prmMNGITEMCHK3 As String = "@MNGITEMCHK3"
    Public Const prmMNGITEMCHK4 As String = "@MNGITEMCHK4"

    ''' <summary>
    ''' strSqlInsAddMeisai writes a NULL literal into VOLUMEKEY, and no UPDATE here sets the column.
    ''' A new row therefore starts outside any group, and an edit through this class keeps the group
    ''' a row already had.
    ''' </summary>
    Public Const prmVOLUMEKEY As String = "@VOLUMEKEY"
    Public Const prmLASTUPDUSER_CD As String = "@LASTUPDUSER_CD"
    Public Const prmLASTUPD_DT As String = "@LASTUPD_DT"

#Region "↓内部採番情報"
    ''' <summary>
    ''' ISNULL turns the NULL of an empty set into 0, so a patient and item with no rows yet yield 0
    ''' rather than DBNull. Serial numbers are counted per PATIENT_NO and MNGITEM_CD, not across the
    ''' whole table.
    ''' </summary>
    Public Const strSqlMaxSerialNo As String =
        "SELECT ISNULL(MAX(SERIAL_NO), 0) AS SERIAL_NO" +
        " FROM LTI_MNGITEMINFO WHERE PATIENT_NO = @PATIENT_NO" +
        "   AND MNGITEM_CD = @MNGITEM_CD"

    ''' <summary>
    ''' LENDSERIAL_NO numbers the lendings of one item row, and strSqlMaxLendSerialNo returns the
    ''' highest in use. strSqlSelLendInfoOneRec, strSqlUpdBack and strSqlUpdLendUpd need it to reach
    ''' a single lending.
    ''' </summary>
    Public Const prmLENDSERIAL_NO As String = "@LENDSERIAL_NO"

    ''' <summary>
    ''' Lending numbers are counted per item row (PATIENT_NO, MNGITEM_CD, SERIAL_NO). The result is
    ''' 0 when the item has never been lent.
    ''' </summary>
    Public Const strSqlMaxLendSerialNo As String =
        "SELECT ISNULL(MAX(LENDSERIAL_NO), 0) AS LENDSERIAL_NO" +
        " FROM LTI_LENDINFO WHERE PATIENT_NO = @PATIENT_NO" +
        "   AND MNGITEM_CD = @MNGITEM_CD" +
        "   AND SERIAL_NO = @SERIAL_NO"

    Public Const prmSLIP_CD As String = "@SLIP_CD"
    Public Const prmLENDAIM_CD As String = "@LENDAIM_CD"
    Public Const prmLCT_CD As String = "@LCT_CD"
    Public Const prmLCT_NM As String = "@LCT_NM"
    Public Const prmISSUE_DT As String = "@ISSUE_DT"
    Public Const prmEXPECTBACK_DT As String = "@EXPECTBACK_DT"
    ''' <summary>
    ''' Among the statements here, only strSqlInsLend writes URGEDBACK_DT; strSqlUpdLendUpd leaves
    ''' it as it is.
    ''' </summary>
    Public Const prmURGEDBACK_DT As String = "@URGEDBACK_DT"
    Public Const prmBACK_DT As String = "@BACK_DT"
    Public Const prmBORROWER_CD As String = "@BORROWER_CD"
    Public Const prmBORROWER_NM As String = "@BORROWER_NM"
    ''' <summary>
    ''' TAKER_CD and TAKER_NM are stored on the lending row and can be changed later by
    ''' strSqlUpdLendUpd.
    ''' </summary>
    Public Const prmTAKER_CD As String = "@TAKER_CD"
    Public Const prmTAKER_NM As String = "@TAKER_NM"
    Public Const prmLENDCLERK_CD As String = "@LENDCLERK_CD"
    ''' <summary>
    ''' strSqlUpdBack writes PERSONOFBACK_NM, but the insert's column list names PERSONOFBACK_CD
    ''' only, so a new lending row gets no value for the name from this class.
    ''' </summary>
    Public Const prmPERSONOFBACK_CD As String = "@PERSONOFBACK_CD"
    Public Const prmPERSONOFBACK_NM As String = "@PERSONOFBACK_NM"
    Public Const prmBACKCLERK_CD As String = "@BACKCLERK_CD"
    Public Const prmLENDCMB1 As String = "@LENDCMB1"
    Public Const prmLENDCMB2 As String = "@LENDCMB2"
    Public Const prmLENDTEXT1 As String = "@LENDTEXT1"
    Public Const prmLENDTEXT2 As String = "@LENDTEXT2"
    Public Const prmLENDCHK1 As String = "@LENDCHK1"
    Public Const prmLENDCHK2 As String = "@LENDCHK2"
    Public Const prmCHK_LEND As String = "@CHK_LEND"
    Public Const prmVOLUMEKEY_PARENT As String = "@VOLUMEKEY_PARENT"
    Public Const prmVOLUMEKEY_CHILD As String = "@VOLUMEKEY_CHILD"
    Public Const prmVOLUMEKEY_NONE As String = "@VOLUMEKEY_NONE"
    ''' <summary>
    ''' Same text as prmTEXT_FLG, and prmTEXTDISP_FLG_Date equals prmTEXT_FLG_Date. Both constants
    ''' of each pair name the one parameter in the queries, so adding both to one command gives that
    ''' parameter twice.
    ''' </summary>
    Public Const prmTEXTDISP_FLG As String = "@TEXT_FLG"
    Public Const prmTEXTDISP_FLG_Date As String = "@TEXT_FLG_DATE"
    Public Const prmFIXED_CD1 As String = "@FIXED_CD1"
    Public Const prmFIXED_CD2 As String = "@FIXED_CD2"
    Public Const prmSLIP_CD_YYMM As String = "@SLIP_CD_YYMM"
    Public Const prmUSER_CD As String = "@USER_CD"
    Public Const prmSEARCH_NO As String = "@SEARCH_NO"
    Public Const prmSCREEN_CD As String = "@SCREEN_CD"

    Public Const strSqlMaxSlipCD As String =
        "SELECT ISNULL(MAX(SLIP_CD), 'E0000') AS SLIP_CD" +
        " FROM LTI_LENDINFO" +
        " WHERE SLIP_CD LIKE @SLIP_CD_YYMM"

#End Region

#Region "↓ステータスマスタ更新"
    ''' <summary>
    ''' Changes only the status and the update stamp of one item row.
    ''' </summary>
    Public Const strSqlUpdMngStatus_CD As String =
        "UPDATE LTI_MNGITEMINFO" +
        " SET" +
        "  MNGSTATUS_CD = @MNGSTATUS_CD," +
        "  LASTUPDUSER_CD = @LASTUPDUSER_CD," +
        "  LASTUPD_DT = @LASTUPD_DT" +
        " WHERE PATIENT_NO = @PATIENT_NO" +
        "   AND MNGITEM_CD = @MNGITEM_CD" +
        "   AND SERIAL_NO = @SERIAL_NO"
#End Region

#Region "↓管理項目情報検索"
    ''' <summary>
    ''' UPDLOCK with ROWLOCK takes an update lock on the one row read. NOWAIT makes SQL Server raise
    ''' a lock timeout error at once, rather than wait, when another session holds a conflicting
    ''' lock. The lock lasts until the enclosing transaction ends, so this must run inside the
    ''' transaction that later writes the row. Run on its own, the lock is released when the
    ''' statement ends.
    ''' </summary>
    Public Const strSqlSelMngItemInfoOneRec As String =
        "SELECT MII.PATIENT_NO, MII.MNGITEM_CD, MII.SERIAL_NO, MII.BYOREKI_NO, MII.DIV1_CD, MII.DIV2_CD, " +
        " MII.FIRSTRECEIVING_DT, MII.LASTRECEIVING_DT, MII.RECIPIENT_CD, MII.KEEPLCT_CD, MII.MNGSTATUS_CD, MII.REMARKS, " +
        " MII.DATE1, MII.DATE2, MII.DOCTOR_CD, MII.MNGITEMCMB1, MII.MNGITEMCMB2, " +
        " MII.MNGITEMTEXT1, MII.MNGITEMTEXT2, MII.MNGITEMCHK1, MII.MNGITEMCHK2, MII.MNGITEMCHK3, " +
        " MII.MNGITEMCHK4, MII.VOLUMEKEY, MII.LASTUPDUSER_CD, MII.LASTUPD_DT" +
        " FROM LTI_MNGITEMINFO AS MII " +
        " WITH(UPDLOCK,ROWLOCK,NOWAIT) " +
        " WHERE PATIENT_NO = @PATIENT_NO" +
        "   AND MNGITEM_CD = @MNGITEM_CD" +
        "   AND SERIAL_NO = @SERIAL_NO"

    ''' <summary>
    ''' Locks one lending row in the same way as strSqlSelMngItemInfoOneRec. The key includes
    ''' LENDSERIAL_NO, so each lending of the same item is locked on its own.
    ''' </summary>
    Public Const strSqlSelLendInfoOneRec As String =
        "SELECT LI.PATIENT_NO, LI.MNGITEM_CD, LI.SERIAL_NO, LI.LENDSERIAL_NO, LI.SLIP_CD, " +
        " LI.LENDAIM_CD, LI.LCT_CD, LI.LCT_NM, LI.ISSUE_DT, LI.EXPECTBACK_DT, LI.URGEDBACK_DT, " +
        " LI.BACK_DT, LI.BORROWER_CD, LI.BORROWER_NM, LI.TAKER_CD, LI.TAKER_NM, " +
        " LI.LENDCLERK_CD, LI.PERSONOFBACK_CD, LI.BACKCLERK_CD, LI.REMARKS, LI.LENDCMB1, " +
        " LI.LENDCMB2, LI.LENDTEXT1, LI.LENDTEXT2, LI.LENDCHK1, LI.LENDCHK2, " +
        " LI.LASTUPDUSER_CD, LI.LASTUPD_DT" +
        " FROM LTI_LENDINFO AS LI " +
        " WITH(UPDLOCK,ROWLOCK,NOWAIT) " +
        " WHERE PATIENT_NO = @PATIENT_NO" +
        "   AND MNGITEM_CD = @MNGITEM_CD" +
        "   AND SERIAL_NO = @SERIAL_NO" +
        "   AND LENDSERIAL_NO = @LENDSERIAL_NO"

    ''' <summary>
    ''' Returns every lending row of the item that has no BACK_DT, which may be more than one row,
    ''' and takes no lock. strSqlSelLendInfo_LendingOneRec is the locking form.
    ''' </summary>
    Public Const strSqlSelLendInfo_Lending As String =
        "SELECT LI.PATIENT_NO, LI.MNGITEM_CD, LI.SERIAL_NO, LI.LENDSERIAL_NO, LI.SLIP_CD, " +
        " LI.LENDAIM_CD, LI.LCT_CD, LI.LCT_NM, LI.ISSUE_DT, LI.EXPECTBACK_DT, LI.URGEDBACK_DT, " +
        " LI.BACK_DT, LI.BORROWER_CD, LI.BORROWER_NM, LI.TAKER_CD, LI.TAKER_NM, " +
        " LI.LENDCLERK_CD, LI.PERSONOFBACK_CD, LI.BACKCLERK_CD, LI.REMARKS, LI.LENDCMB1, " +
        " LI.LENDCMB2, LI.LENDTEXT1, LI.LENDTEXT2, LI.LENDCHK1, LI.LENDCHK2, " +
        " LI.LASTUPDUSER_CD, LI.LASTUPD_DT" +
        " FROM LTI_LENDINFO AS LI" +
        " WHERE PATIENT_NO = @PATIENT_NO" +
        "   AND MNGITEM_CD = @MNGITEM_CD" +
        "   AND SERIAL_NO = @SERIAL_NO" +
        "   AND BACK_DT IS NULL"

    ''' <summary>
    ''' Locked form of strSqlSelLendInfo_Lending. Every open lending row (BACK_DT NULL) of the item
    ''' is update-locked with NOWAIT, so a second session that reaches any of them fails at once.
    ''' Nothing in the query limits the result to one row.
    ''' </summary>
    Public Const strSqlSelLendInfo_LendingOneRec As String =
        "SELECT LI.PATIENT_NO, LI.MNGITEM_CD, LI.SERIAL_NO, LI.LENDSERIAL_NO, LI.SLIP_CD, " +
        " LI.LENDAIM_CD, LI.LCT_CD, LI.LCT_NM, LI.ISSUE_DT, LI.EXPECTBACK_DT, LI.URGEDBACK_DT, " +
        " LI.BACK_DT, LI.BORROWER_CD, LI.BORROWER_NM, LI.TAKER_CD, LI.TAKER_NM, " +
        " LI.LENDCLERK_CD, LI.PERSONOFBACK_CD, LI.BACKCLERK_CD, LI.REMARKS, LI.LENDCMB1, " +
        " LI.LENDCMB2, LI.LENDTEXT1, LI.LENDTEXT2, LI.LENDCHK1, LI.LENDCHK2, " +
        " LI.LASTUPDUSER_CD, LI.LASTUPD_DT" +
        " FROM LTI_LENDINFO AS LI " +
        " WITH(UPDLOCK,ROWLOCK,NOWAIT) " +
        " WHERE PATIENT_NO = @PATIENT_NO" +
        "   AND MNGITEM_CD = @MNGITEM_CD" +
        "   AND SERIAL_NO = @SERIAL_NO" +
        "   AND BACK_DT IS NULL"
#End Region

#Region "↓ヘッダマスタ"
    ''' <summary>
    ''' OBJECT_NM_TITLE is an empty column added to the result. It is not stored in
    ''' LTI_MNGITEM_RETVALUE.
    ''' </summary>
    Public Const strSqlSelLTI_MNGITEM_RETVALUE As String =
        "SELECT USER_CD, SCREEN_CD, MNGITEM_CD, OBJECT_NM, SAVE_FLG, START_FLG, '' AS OBJECT_NM_TITLE" +
        " FROM LTI_MNGITEM_RETVALUE" +
        " WHERE USER_CD=@USER_CD" +
        " AND SCREEN_CD=@SCREEN_CD" +
        " ORDER BY MNGITEM_CD,OBJECT_NM"
#End Region

#Region "［画面展開］"

#Region "↓追加明細作成"
    ''' <summary>
    ''' Inserts one item row: 26 columns, with 25 parameters and a NULL literal for VOLUMEKEY.
    ''' SERIAL_NO is not generated here. The caller passes it, and strSqlMaxSerialNo reads the
    ''' highest already used for the patient and item.
    ''' </summary>
    Public Const strSqlInsAddMeisai As String =
        "INSERT INTO LTI_MNGITEMINFO (" +
        "  PATIENT_NO, MNGITEM_CD, SERIAL_NO, BYOREKI_NO, DIV1_CD, DIV2_CD," +
        "  FIRSTRECEIVING_DT, LASTRECEIVING_DT, RECIPIENT_CD, KEEPLCT_CD, MNGSTATUS_CD, REMARKS," +
        "  DATE1, DATE2, DOCTOR_CD, MNGITEMCMB1, MNGITEMCMB2," +
        "  MNGITEMTEXT1, MNGITEMTEXT2, MNGITEMCHK1, MNGITEMCHK2, MNGITEMCHK3," +
        "  MNGITEMCHK4, VOLUMEKEY, LASTUPDUSER_CD, LASTUPD_DT)" +
        " VALUES" +
        " (@PATIENT_NO, @MNGITEM_CD, @SERIAL_NO, @BYOREKI_NO, @DIV1_CD, @DIV2_CD," +
        " @FIRSTRECEIVING_DT, @LASTRECEIVING_DT, @RECIPIENT_CD, @KEEPLCT_CD, @MNGSTATUS_CD, @REMARKS," +
        " @DATE1, @DATE2, @DOCTOR_CD, @MNGITEMCMB1, @MNGITEMCMB2," +
        "@MNGITEMTEXT1, @MNGITEMTEXT2, @MNGITEMCHK1, @MNGITEMCHK2, @MNGITEMCHK3, @MNGITEMCHK4, NULL, @LASTUPDUSER_CD, @LASTUPD_DT)"

    ''' <summary>
    ''' Reads one item row, chosen by the full key, in the common display shape, with UPDATED 1 and
    ''' PROCDIV set, so it can be added to a list already shown. The text has no ORDER BY or open
    ''' WHERE to extend. It returns nothing when the patient has no XTI_BASICINFO row, because of
    ''' the INNER JOIN.
    ''' </summary>
    Public Const strSqlSelAddMeisai As String =
        "SELECT " +
        " @SELECTED AS SELECTED, " +
        " 1 AS UPDATED, " +
        " CASE WHEN ISNULL(MIMS.FIXED_CD2, '0') <> @FIXED_CD2 THEN 1 ELSE 0 END AS LENDCAP, " +
        " MII.SERIAL_NO, " +
        " 0 AS LENDSERIAL_NO, " +
        " MII.PATIENT_NO, " +
        " BI.PATIENT_NM, " +
        " MII.MNGITEM_CD, " +
        " MI.MNGITEM_RNM, " +
        " MII.BYOREKI_NO, " +
        " '' AS SLIP_CD, " +
        " MII.DIV1_CD, " +
        " CASE WHEN MI.DIV1TEXT_FLG = @TEXT_FLG OR MI.DIV1TEXT_FLG = @TEXT_FLG_DATE THEN MII.DIV1_CD ELSE D1.DIV1_RNM END AS DIV1_RNM, " +
        " MII.DIV2_CD, " +
        " CASE WHEN MI.DIV2TEXT_FLG = @TEXT_FLG OR MI.DIV2TEXT_FLG = @TEXT_FLG_DATE THEN MII.DIV2_CD ELSE D2.DIV2_RNM END AS DIV2_RNM, " +
        " CASE WHEN MII.DATE1 IS NULL THEN '' ELSE CONVERT(varchar, MII.DATE1, 111) END AS DATE1, " +
        " CASE WHEN MII.DATE2 IS NULL THEN '' ELSE CONVERT(varchar, MII.DATE2, 111) END AS DATE2, " +
        " MII.DOCTOR_CD, " +
        " SF.STAFF_CD, " +
        " SF.STAFF_NM, " +
        " SF.DSPORDER AS STAFF_DSPORDER, " +
        " MII.MNGSTATUS_CD, " +
        " MIMS.MNGSTATUS_RNM, " +
        " MII.KEEPLCT_CD, " +
        " MIKL.KEEPLCT_RNM, " +
        " MII.MNGITEMCMB1 , MII.MNGITEMCMB2 , " +
        "  V.CMBCNT_NM AS MNGCMB1_NM,V.CMBCNT_RNM AS MNGCMB1_RNM, " +
        "  W.CMBCNT_NM AS MNGCMB2_NM,W.CMBCNT_RNM AS MNGCMB2_RNM, " +
        "  MII.MNGITEMTEXT1 , MII.MNGITEMTEXT2 , " +
        "  MII.MNGITEMCHK1 , MII.MNGITEMCHK2 , MII.MNGITEMCHK3 , MII.MNGITEMCHK4 , " +
        "  MII.REMARKS , " +
        "  MII.VOLUMEKEY, " +
        " CASE WHEN MII.VOLUMEKEY IS NULL THEN " +
        "  CASE WHEN MIIP.PATIENT_NO IS NOT NULL THEN @VOLUMEKEY_PARENT ELSE @VOLUMEKEY_NONE " +
        "  END " +
        "  ELSE @VOLUMEKEY_CHILD " +
        " END AS VOLUMEKEY_NM, " +
        " '追' AS PROCDIV, " +
        " '' AS LENDAIM_CD, " +
        " '' AS LENDAIM_RNM, " +
        " '' AS LCT_CD, " +
        " '' AS LCT_NM, " +
        " '' AS BORROWER_CD, " +
        " '' AS BORROWER_NM, " +
        " '' AS EXPECTBACK_DT, " +
        " '' AS ISSUE_DT, " +
        " MII.RECIPIENT_CD, " +
        " RSF.STAFF_CD AS RSF_STAFF_CD, " +
        " RSF.STAFF_NM AS RSF_STAFF_NM, " +
        " CASE WHEN MII.FIRSTRECEIVING_DT IS NULL THEN '' ELSE CONVERT(varchar, MII.FIRSTRECEIVING_DT, 111) END AS FIRSTRECEIVING_DT, " +
        " CASE WHEN MII.LASTRECEIVING_DT IS NULL THEN '' ELSE CONVERT(varchar, MII.LASTRECEIVING_DT, 111) END AS LASTRECEIVING_DT" +
        " FROM LTI_MNGITEMINFO MII" +
        " INNER JOIN XTI_BASICINFO BI" +
        "  ON MII.PATIENT_NO = BI.PATIENT_NO" +
        " LEFT JOIN (" +
        "  SELECT PATIENT_NO, MNGITEM_CD, VOLUMEKEY " +
        "  FROM LTI_MNGITEMINFO " +
        "  WHERE VOLUMEKEY IS NOT NULL " +
        "  GROUP BY PATIENT_NO, MNGITEM_CD, VOLUMEKEY" +
        " ) MIIP" +
        "  ON MII.PATIENT_NO = MIIP.PATIENT_NO" +
        "  AND MII.MNGITEM_CD = MIIP.MNGITEM_CD" +
        "  AND MII.SERIAL_NO = MIIP.VOLUMEKEY" +
        " LEFT JOIN LTM_MNGITEM MI" +
        "  ON MII.MNGITEM_CD = MI.MNGITEM_CD" +
        " LEFT JOIN LTM_DIV1 D1" +
        "  ON MII.MNGITEM_CD = D1.MNGITEM_CD" +
        "  AND MII.DIV1_CD = D1.DIV1_CD" +
        " LEFT JOIN LTM_DIV2 D2" +
        "  ON MII.MNGITEM_CD = D2.MNGITEM_CD" +
        "  AND MII.DIV2_CD = D2.DIV2_CD" +
        " LEFT JOIN XTM_STAFF SF" +
        "  ON MII.DOCTOR_CD = SF.STAFF_CD" +
        " LEFT JOIN LTM_MNGITEMMNGSTATUS MIMS" +
        "  ON MII.MNGITEM_CD = MIMS.MNGITEM_CD" +
        "  AND MII.MNGSTATUS_CD = MIMS.MNGSTATUS_CD" +
        " LEFT JOIN LTM_MNGITEMKEEPLCT MIKL" +
        "  ON MII.MNGITEM_CD = MIKL.MNGITEM_CD" +
        "  AND MII.KEEPLCT_CD = MIKL.KEEPLCT_CD" +
        " LEFT JOIN LTM_LENDCMB V ON MII.MNGITEM_CD = V.MNGITEM_CD AND V.DIV_CD = @ITEMFREECMB1 AND MII.MNGITEMCMB1=V.CMB_CD" +
        " LEFT JOIN LTM_LENDCMB W ON MII.MNGITEM_CD = W.MNGITEM_CD AND W.DIV_CD = @ITEMFREECMB2 AND MII.MNGITEMCMB2=W.CMB_CD" +
        " LEFT JOIN XTM_STAFF RSF" +
        "  ON MII.RECIPIENT_CD = RSF.STAFF_CD" +
        " WHERE MII.PATIENT_NO = @PATIENT_NO" +
        "   AND MII.MNGITEM_CD = @MNGITEM_CD" +
        "   AND MII.SERIAL_NO = @SERIAL_NO"

    Public Const strSqlChkAddMeisai As String =
        "SELECT " +
        " 1 AS SELECTED, " +
        " 1 AS UPDATED, " +
        " 1 AS LENDCAP, " +
        " MII.SERIAL_NO, " +
        " 0 AS LENDSERIAL_NO, " +
        " MII.PATIENT_NO, " +
        " BI.PATIENT_NM, " +
        " MII.MNGITEM_CD, " +
        " MI.MNGITEM_RNM, " +
        " MII.BYOREKI_NO, " +
        " '' AS SLIP_CD, " +
        " MII.DIV1_CD, " +
        " D1.DIV1_RNM, " +
        " MII.DIV2_CD, " +
        " D2.DIV2_RNM, " +
        " CASE WHEN MII.DATE1 IS NULL THEN '' ELSE CONVERT(varchar, MII.DATE1, 111) END AS DATE1, " +
        " CASE WHEN MII.DATE2 IS NULL THEN '' ELSE CONVERT(varchar, MII.DATE2, 111) END AS DATE2, " +
        " MII.DOCTOR_CD, " +
        " SF.STAFF_CD, " +
        " SF.STAFF_NM, " +
        " SF.DSPORDER AS STAFF_DSPORDER, " +
        " MII.MNGSTATUS_CD, " +
        " MIMS.MNGSTATUS_RNM, " +
        " MII.KEEPLCT_CD, " +
        " MIKL.KEEPLCT_RNM, " +
        " MII.MNGITEMCMB1 , MII.MNGITEMCMB2 , " +
        "  V.CMBCNT_NM AS MNGCMB1_NM,V.CMBCNT_RNM AS MNGCMB1_RNM, " +
        "  W.CMBCNT_NM AS MNGCMB2_NM,W.CMBCNT_RNM AS MNGCMB2_RNM, " +
        "  MII.MNGITEMTEXT1 , MII.MNGITEMTEXT2 , " +
        "  MII.MNGITEMCHK1 , MII.MNGITEMCHK2 , MII.MNGITEMCHK3 , MII.MNGITEMCHK4 , " +
        "  MII.REMARKS , " +
        "  MII.VOLUMEKEY, " +
        " CASE WHEN MII.VOLUMEKEY IS NULL THEN " +
        "  CASE WHEN MIIP.PATIENT_NO IS NOT NULL THEN @VOLUMEKEY_PARENT ELSE @VOLUMEKEY_NONE " +
        "  END " +
        "  ELSE @VOLUMEKEY_CHILD " +
        " END AS VOLUMEKEY_NM, " +
        " '' AS PROCDIV, " +
        " '' AS LENDAIM_CD, " +
        " '' AS LENDAIM_RNM, " +
        " '' AS LCT_CD, " +
        " '' AS LCT_NM, " +
        " '' AS BORROWER_CD, " +
        " '' AS BORROWER_NM, " +
        " '' AS EXPECTBACK_DT, " +
        " '' AS ISSUE_DT, " +
        " MII.RECIPIENT_CD, " +
        " RSF.STAFF_CD AS RSF_STAFF_CD, " +
        " RSF.STAFF_NM AS RSF_STAFF_NM, " +
        " CASE WHEN MII.FIRSTRECEIVING_DT IS NULL THEN '' ELSE CONVERT(varchar, MII.FIRSTRECEIVING_DT, 111) END AS FIRSTRECEIVING_DT, " +
        " CASE WHEN MII.LASTRECEIVING_DT IS NULL THEN '' ELSE CONVERT(varchar, MII.LASTRECEIVING_DT, 111) END AS LASTRECEIVING_DT" +
        " FROM LTI_MNGITEMINFO MII" +
        " INNER JOIN XTI_BASICINFO BI" +
        "  ON MII.PATIENT_NO = BI.PATIENT_NO" +
        " LEFT JOIN (" +
        "  SELECT PATIENT_NO, MNGITEM_CD, VOLUMEKEY " +
        "  FROM LTI_MNGITEMINFO " +
        "  WHERE VOLUMEKEY IS NOT NULL " +
        "  GROUP BY PATIENT_NO, MNGITEM_CD, VOLUMEKEY" +
        " ) MIIP" +
        "  ON MII.PATIENT_NO = MIIP.PATIENT_NO" +
        "  AND MII.MNGITEM_CD = MIIP.MNGITEM_CD" +
        "  AND MII.SERIAL_NO = MIIP.VOLUMEKEY" +
        " LEFT JOIN LTM_MNGITEM MI" +
        "  ON MII.MNGITEM_CD = MI.MNGITEM_CD" +
        " LEFT JOIN LTM_DIV1 D1" +
        "  ON MII.MNGITEM_CD = D1.MNGITEM_CD" +
        "  AND MII.DIV1_CD = D1.DIV1_CD" +
        " LEFT JOIN LTM_DIV2 D2" +
        "  ON MII.MNGITEM_CD = D2.MNGITEM_CD" +
        "  AND MII.DIV2_CD = D2.DIV2_CD" +
        " LEFT JOIN XTM_STAFF SF" +
        "  ON MII.DOCTOR_CD = SF.STAFF_CD" +
        " LEFT JOIN LTM_MNGITEMMNGSTATUS MIMS" +
        "  ON MII.MNGITEM_CD = MIMS.MNGITEM_CD" +
        "  AND MII.MNGSTATUS_CD = MIMS.MNGSTATUS_CD" +
        " LEFT JOIN LTM_MNGITEMKEEPLCT MIKL" +
        "  ON MII.MNGITEM_CD = MIKL.MNGITEM_CD" +
        "  AND MII.KEEPLCT_CD = MIKL.KEEPLCT_CD" +
        " LEFT JOIN LTM_LENDCMB V ON MII.MNGITEM_CD = V.MNGITEM_CD AND V.DIV_CD = @ITEMFREECMB1 AND MII.MNGITEMCMB1=V.CMB_CD" +
        " LEFT JOIN LTM_LENDCMB W ON MII.MNGITEM_CD = W.MNGITEM_CD AND W.DIV_CD = @ITEMFREECMB2 AND MII.MNGITEMCMB2=W.CMB_CD" +
        " LEFT JOIN XTM_STAFF RSF" +
        "  ON MII.RECIPIENT_CD = RSF.STAFF_CD" +
        " WHERE MII.PATIENT_NO = @PATIENT_NO" +
        "   AND MII.MNGITEM_CD = @MNGITEM_CD" +
        "   AND ISNULL(MII.DIV1_CD, ' ') = @DIV1_CD" +
        "   AND ISNULL(MII.DIV2_CD, ' ') = @DIV2_CD" +
        " ORDER BY MII.PATIENT_NO, MII.MNGITEM_CD, MII.SERIAL_NO"

    ''' <summary>
    ''' Removes only the single item row. LTI_LENDINFO rows with the same key, and rows whose
    ''' VOLUMEKEY holds this SERIAL_NO, are not touched by this statement.
    ''' </summary>
    Public Const strSqlDelAddMeisai As String =
        "DELETE FROM LTI_MNGITEMINFO" +
        " WHERE PATIENT_NO = @PATIENT_NO" +
        "   AND MNGITEM_CD = @MNGITEM_CD" +
        "   AND SERIAL_NO = @SERIAL_NO"
#End Region

#Region "↓受領用明細表示VOLUME_KEY"
    ''' <summary>
    ''' Base text of the receiving list. It ends after the last JOIN and has no WHERE. The caller
    ''' appends strSqlSelRcv_FromSearch when the rows come from a search, then strSqlSelRcv_Where,
    ''' the condition fragments and strSqlSelRcv_ORDER. A JOIN appended after the WHERE would not
    ''' parse.
    ''' </summary>
    Public Const strSqlSelRcv As String =
        "SELECT " +
        " @SELECTED AS SELECTED, " +
        " 0 AS UPDATED, " +
        " 1 AS LENDCAP, " +
        " MII.SERIAL_NO, " +
        " 0 AS LENDSERIAL_NO, " +
        " MII.PATIENT_NO, " +
        " BI.PATIENT_NM, " +
        " MII.MNGITEM_CD, " +
        " MI.MNGITEM_RNM, " +
        " MII.BYOREKI_NO, " +
        " '' AS SLIP_CD, " +
        " MII.DIV1_CD, " +
        " CASE WHEN MI.DIV1TEXT_FLG = @TEXT_FLG OR MI.DIV1TEXT_FLG = @TEXT_FLG_DATE THEN MII.DIV1_CD ELSE D1.DIV1_RNM END AS DIV1_RNM, " +
        " MII.DIV2_CD, " +
        " CASE WHEN MI.DIV2TEXT_FLG = @TEXT_FLG OR MI.DIV2TEXT_FLG = @TEXT_FLG_DATE THEN MII.DIV2_CD ELSE D2.DIV2_RNM END AS DIV2_RNM, " +
        " CASE WHEN MII.DATE1 IS NULL THEN '' ELSE CONVERT(varchar, MII.DATE1, 111) END AS DATE1, " +
        " CASE WHEN MII.DATE2 IS NULL THEN '' ELSE CONVERT(varchar, MII.DATE2, 111) END AS DATE2, " +
        " MII.DOCTOR_CD, " +
        " SF.STAFF_CD, " +
        " SF.STAFF_NM, " +
        " SF.DSPORDER AS STAFF_DSPORDER, " +
        " MII.MNGSTATUS_CD, " +
        " MIMS.MNGSTATUS_RNM, " +
        " MII.KEEPLCT_CD, " +
        " MIKL.KEEPLCT_RNM, " +
        " MII.MNGITEMCMB1 , MII.MNGITEMCMB2 , " +
        "  V.CMBCNT_NM AS MNGCMB1_NM,V.CMBCNT_RNM AS MNGCMB1_RNM, " +
        "  W.CMBCNT_NM AS MNGCMB2_NM,W.CMBCNT_RNM AS MNGCMB2_RNM, " +
        "  MII.MNGITEMTEXT1 , MII.MNGITEMTEXT2 , " +
        "  MII.MNGITEMCHK1 , MII.MNGITEMCHK2 , MII.MNGITEMCHK3 , MII.MNGITEMCHK4 , " +
        "  MII.REMARKS , " +
        "  MII.VOLUMEKEY, " +
        " CASE WHEN MII.VOLUMEKEY IS NULL THEN " +
        "  CASE WHEN MIIP.PATIENT_NO IS NOT NULL THEN @VOLUMEKEY_PARENT ELSE @VOLUMEKEY_NONE " +
        "  END " +
        "  ELSE @VOLUMEKEY_CHILD " +
        " END AS VOLUMEKEY_NM, " +
        " '' AS PROCDIV, " +
        " '' AS LENDAIM_CD, " +
        " '' AS LENDAIM_RNM, " +
        " '' AS LCT_CD, " +
        " '' AS LCT_NM, " +
        " '' AS BORROWER_CD, " +
        " '' AS BORROWER_NM, " +
        " '' AS EXPECTBACK_DT, " +
        " '' AS ISSUE_DT, " +
        " MII.RECIPIENT_CD, " +
        " RSF.STAFF_CD AS RSF_STAFF_CD, " +
        " RSF.STAFF_NM AS RSF_STAFF_NM, " +
        " CASE WHEN MII.FIRSTRECEIVING_DT IS NULL THEN '' ELSE CONVERT(varchar, MII.FIRSTRECEIVING_DT, 111) END AS FIRSTRECEIVING_DT, " +
        " CASE WHEN MII.LASTRECEIVING_DT IS NULL THEN '' ELSE CONVERT(varchar, MII.LASTRECEIVING_DT, 111) END AS LASTRECEIVING_DT" +
        " FROM LTI_MNGITEMINFO MII" +
        " INNER JOIN XTI_BASICINFO BI" +
        "  ON MII.PATIENT_NO = BI.PATIENT_NO" +
        " LEFT JOIN (" +
        "  SELECT PATIENT_NO, MNGITEM_CD, VOLUMEKEY " +
        "  FROM LTI_MNGITEMINFO " +
        "  WHERE VOLUMEKEY IS NOT NULL " +
        "  GROUP BY PATIENT_NO, MNGITEM_CD, VOLUMEKEY" +
        " ) MIIP" +
        "  ON MII.PATIENT_NO = MIIP.PATIENT_NO" +
        "  AND MII.MNGITEM_CD = MIIP.MNGITEM_CD" +
        "  AND MII.SERIAL_NO = MIIP.VOLUMEKEY" +
        " LEFT JOIN LTM_MNGITEM MI" +
        "  ON MII.MNGITEM_CD = MI.MNGITEM_CD" +
        " LEFT JOIN LTM_DIV1 D1" +
        "  ON MII.MNGITEM_CD = D1.MNGITEM_CD" +
        "  AND MII.DIV1_CD = D1.DIV1_CD" +
        " LEFT JOIN LTM_DIV2 D2" +
        "  ON MII.MNGITEM_CD = D2.MNGITEM_CD" +
        "  AND MII.DIV2_CD = D2.DIV2_CD" +
        " LEFT JOIN XTM_STAFF SF" +
        "  ON MII.DOCTOR_CD = SF.STAFF_CD" +
        " LEFT JOIN LTM_MNGITEMMNGSTATUS MIMS" +
        "  ON MII.MNGITEM_CD = MIMS.MNGITEM_CD" +
        "  AND MII.MNGSTATUS_CD = MIMS.MNGSTATUS_CD" +
        " LEFT JOIN LTM_MNGITEMKEEPLCT MIKL" +
        "  ON MII.MNGITEM_CD = MIKL.MNGITEM_CD" +
        "  AND MII.KEEPLCT_CD = MIKL.KEEPLCT_CD" +
        " LEFT JOIN LTM_LENDCMB V ON MII.MNGITEM_CD = V.MNGITEM_CD AND V.DIV_CD = @ITEMFREECMB1 AND MII.MNGITEMCMB1=V.CMB_CD" +
        " LEFT JOIN LTM_LENDCMB W ON MII.MNGITEM_CD = W.MNGITEM_CD AND W.DIV_CD = @ITEMFREECMB2 AND MII.MNGITEMCMB2=W.CMB_CD" +
        " LEFT JOIN XTM_STAFF RSF" +
        "  ON MII.RECIPIENT_CD = RSF.STAFF_CD"

    ''' <summary>
    ''' Limits the receiving list to items held in LTT_RESULT_INFO, and excludes result rows whose
    ''' MNGITEM_CD is '0'. GROUP BY collapses repeated result rows, so each item row joins once per
    ''' USER_CD and SEARCH_NO. Without strSqlSelRcv_FromSearchWhere, an item found by several
    ''' searches would appear once for each of them.
    ''' </summary>
    Public Const strSqlSelRcv_FromSearch As String =
        " INNER JOIN (" +
        "  SELECT " +
        "   USER_CD," +
        "   SEARCH_NO," +
        "   PATIENT_NO," +
        "   MNGITEM_CD, " +
        "   SERIAL_NO" +
        "  FROM LTT_RESULT_INFO" +
        "  WHERE MNGITEM_CD <> '0'" +
        "  GROUP BY USER_CD, SEARCH_NO, PATIENT_NO, MNGITEM_CD, SERIAL_NO" +
        " ) RI" +
        "  ON MII.PATIENT_NO = RI.PATIENT_NO" +
        "  AND MII.MNGITEM_CD = RI.MNGITEM_CD" +
        "  AND MII.SERIAL_NO = RI.SERIAL_NO"

    ''' <summary>
    ''' Narrows the search join to one user's search and one managed item. It begins with AND, so it
    ''' must follow a WHERE that already holds a condition.
    ''' </summary>
    Public Const strSqlSelRcv_FromSearchWhere As String =
        " AND RI.USER_CD = @USER_CD AND RI.SEARCH_NO = @SEARCH_NO AND RI.MNGITEM_CD = @MNGITEM_CD"

    ''' <summary>
    ''' Holds only the keyword. Every condition fragment below begins with AND, as does
    ''' strSqlSelRcv_FromSearchWhere. A condition must therefore stand between this WHERE and the
    ''' first AND, or the statement will not parse.
    ''' </summary>
    Public Const strSqlSelRcv_Where As String =
        " WHERE "

    ''' <summary>
    ''' The condition fragments can be combined freely. Each one appended brings one @ parameter
    ''' that the command must then carry, and appending the same fragment twice only repeats the
    ''' condition.
    ''' </summary>
    Public Const strSqlSelRcv_MNGITEM_CD As String =
        " AND MII.MNGITEM_CD = @MNGITEM_CD"

    ''' <summary>
    ''' An exact match on MII.PATIENT_NO; there is no pattern matching, so a partial number matches
    ''' nothing.
    ''' </summary>
    Public Const strSqlSelRcv_PATIENT_NO As String =
        " AND MII.PATIENT_NO = @PATIENT_NO"

    ''' <summary>
    ''' Exact equality, so rows whose BYOREKI_NO is NULL never match.
    ''' </summary>
    Public Const strSqlSelRcv_BYOREKI_NO As String =
        " AND MII.BYOREKI_NO = @BYOREKI_NO"

    ''' <summary>
    ''' Unlike strSqlChkAddMeisai, the DIV fragments compare the raw column, so a row with a NULL
    ''' DIV1_CD never matches, whatever value is passed.
    ''' </summary>
    Public Const strSqlSelRcv_DIV1_CD As String =
    " AND MII.DIV1_CD = @DIV1_CD"

    ''' <summary>
    ''' Same as the DIV1 fragment: a NULL DIV2_CD never matches.
    ''' </summary>
    Public Const strSqlSelRcv_DIV2_CD As String =
        " AND MII.DIV2_CD = @DIV2_CD"

    ''' <summary>
    ''' Keeps only rows that have never been received.
    ''' </summary>
    Public Const strSqlSelRcv_FIRSTRECEIVING_DT1 As String =
        " AND MII.FIRSTRECEIVING_DT IS NULL"

    ''' <summary>
    ''' Keeps only rows that already have FIRSTRECEIVING_DT. Appending this together with
    ''' strSqlSelRcv_FIRSTRECEIVING_DT1 matches nothing.
    ''' </summary>
    Public Const strSqlSelRcv_FIRSTRECEIVING_DT2 As String =
        " AND MII.FIRSTRECEIVING_DT IS NOT NULL"

    Public Const strSqlSelRcv_MNGSTATUS_CD As String =
        " AND ISNULL(MIMS.FIXED_CD1, '0') <> @FIXED_CD1"

    ''' <summary>
    ''' Within one item, the highest SERIAL_NO comes first.
    ''' </summary>
    Public Const strSqlSelRcv_ORDER As String =
        " ORDER BY MII.MNGITEM_CD, MII.SERIAL_NO DESC, MII.PATIENT_NO"


    ''' <summary>
    ''' Receiving update that also sets FIRSTRECEIVING_DT. strSqlRcvMngItmInfo_Multi2 is the same
    ''' statement without that column, so it leaves an existing first receiving date unchanged.
    ''' </summary>
    Public Const strSqlRcvMngItmInfo_Multi1 As String =
        "UPDATE LTI_MNGITEMINFO" +
        " SET" +
        "  FIRSTRECEIVING_DT =@FIRSTRECEIVING_DT, " +
        "  LASTRECEIVING_DT =@LASTRECEIVING_DT, " +
        "  RECIPIENT_CD =@RECIPIENT_CD, " +
        "  KEEPLCT_CD =@KEEPLCT_CD, " +
        "  MNGSTATUS_CD =@MNGSTATUS_CD, " +
        "  LASTUPDUSER_CD =@LASTUPDUSER_CD, " +
        "  LASTUPD_DT = @LASTUPD_DT" +
        " WHERE PATIENT_NO = @PATIENT_NO" +
        "   AND MNGITEM_CD = @MNGITEM_CD" +
        "   AND SERIAL_NO = @SERIAL_NO"

    ''' <summary>
    ''' Same as strSqlRcvMngItmInfo_Multi1 except that FIRSTRECEIVING_DT is kept.
    ''' </summary>
    Public Const strSqlRcvMngItmInfo_Multi2 As String =
        "UPDATE LTI_MNGITEMINFO" +
        " SET" +
        "  LASTRECEIVING_DT =@LASTRECEIVING_DT, " +
        "  RECIPIENT_CD =@RECIPIENT_CD, " +
        "  KEEPLCT_CD =@KEEPLCT_CD, " +
        "  MNGSTATUS_CD =@MNGSTATUS_CD, " +
        "  LASTUPDUSER_CD =@LASTUPDUSER_CD, " +
        "  LASTUPD_DT = @LASTUPD_DT" +
        " WHERE PATIENT_NO = @PATIENT_NO" +
        "   AND MNGITEM_CD = @MNGITEM_CD" +
        "   AND SERIAL_NO = @SERIAL_NO"

    ''' <summary>
    ''' Receiving update for one row. It writes every editable item column except VOLUMEKEY, so
    ''' volume membership is unchanged. BYOREKI_NO is set on this row only; strSqlRcvByoreki_No
    ''' spreads it over the whole group.
    ''' </summary>
    Public Const strSqlRcvMngItmInfo_Single As String =
        "UPDATE LTI_MNGITEMINFO" +
        " SET" +
        "  BYOREKI_NO =@BYOREKI_NO, " +
        "  FIRSTRECEIVING_DT =@FIRSTRECEIVING_DT, " +
        "  LASTRECEIVING_DT =@LASTRECEIVING_DT, " +
        "  RECIPIENT_CD =@RECIPIENT_CD, " +
        "  KEEPLCT_CD =@KEEPLCT_CD, " +
        "  MNGSTATUS_CD =@MNGSTATUS_CD, " +
        "  REMARKS =@REMARKS, " +
        "  DATE1 = @DATE1, " +
        "  DATE2 =@DATE2, " +
        "  DOCTOR_CD =@DOCTOR_CD, " +
        "  MNGITEMCMB1 =@MNGITEMCMB1, " +
        "  MNGITEMCMB2 =@MNGITEMCMB2, " +
        "  MNGITEMTEXT1 =@MNGITEMTEXT1, " +
        "  MNGITEMTEXT2 =@MNGITEMTEXT2, " +
        "  MNGITEMCHK1 =@MNGITEMCHK1, " +
        "  MNGITEMCHK2 =@MNGITEMCHK2, " +
        "  MNGITEMCHK3 =@MNGITEMCHK3, " +
        "  MNGITEMCHK4 =@MNGITEMCHK4, " +
        "  LASTUPDUSER_CD =@LASTUPDUSER_CD, " +
        "  LASTUPD_DT = @LASTUPD_DT" +
        " WHERE PATIENT_NO = @PATIENT_NO" +
        "   AND MNGITEM_CD = @MNGITEM_CD" +
        "   AND SERIAL_NO = @SERIAL_NO"

    Public Const strSqlRcvByoreki_No As String =
        "UPDATE LTI_MNGITEMINFO SET BYOREKI_NO = @BYOREKI_NO, LASTUPDUSER_CD = @LASTUPDUSER_CD, LASTUPD_DT = @LASTUPD_DT" +
        " FROM LTI_MNGITEMINFO MII" +
        " INNER JOIN (" +
        "  SELECT PATIENT_NO, MNGITEM_CD, SERIAL_NO" +
        "  FROM LTI_MNGITEMINFO" +
        "  WHERE PATIENT_NO = @PATIENT_NO" +
        "   AND MNGITEM_CD = @MNGITEM_CD" +
        "   AND CASE WHEN VOLUMEKEY IS NULL THEN SERIAL_NO ELSE VOLUMEKEY END =" +
        "   ( " +
        "  SELECT CASE WHEN VOLUMEKEY IS NULL THEN SERIAL_NO ELSE VOLUMEKEY END " +
        "  FROM LTI_MNGITEMINFO " +
        "  WHERE PATIENT_NO = @PATIENT_NO" +
        "    AND MNGITEM_CD = @MNGITEM_CD" +
        "    AND SERIAL_NO = @SERIAL_NO" +
        "  )" +
        " ) SEL ON MII.PATIENT_NO = SEL.PATIENT_NO AND MII.MNGITEM_CD = SEL.MNGITEM_CD AND MII.SERIAL_NO = SEL.SERIAL_NO"

#End Region

#Region "↓貸出用表示"
    Public Const strSqlSelLend As String =
        "SELECT " +
        " CASE WHEN LIC.PATIENT_NO IS NULL AND ISNULL(MIMS.FIXED_CD2, '0') <> @FIXED_CD2 THEN @SELECTED ELSE 0 END AS SELECTED, " +
        " 0 AS UPDATED, " +
        " CASE WHEN LIC.PATIENT_NO IS NULL AND ISNULL(MIMS.FIXED_CD2, '0') <> @FIXED_CD2 THEN 1 ELSE 0 END AS LENDCAP, " +
        " MII.SERIAL_NO, " +
        " 0 AS LENDSERIAL_NO, " +
        " MII.PATIENT_NO, " +
        " BI.PATIENT_NM, " +
        " MII.MNGITEM_CD, " +
        " MI.MNGITEM_RNM, " +
        " MII.BYOREKI_NO, " +
        " LIC.SLIP_CD, " +
        " MII.DIV1_CD, " +
        " CASE WHEN MI.DIV1TEXT_FLG = @TEXT_FLG OR MI.DIV1TEXT_FLG = @TEXT_FLG_DATE THEN MII.DIV1_CD ELSE D1.DIV1_RNM END AS DIV1_RNM, " +
        " MII.DIV2_CD, " +
        " CASE WHEN MI.DIV2TEXT_FLG = @TEXT_FLG OR MI.DIV2TEXT_FLG = @TEXT_FLG_DATE THEN MII.DIV2_CD ELSE D2.DIV2_RNM END AS DIV2_RNM, " +
        " CASE WHEN MII.DATE1 IS NULL THEN '' ELSE CONVERT(varchar, MII.DATE1, 111) END AS DATE1, " +
        " CASE WHEN MII.DATE2 IS NULL THEN '' ELSE CONVERT(varchar, MII.DATE2, 111) END AS DATE2, " +
        " MII.DOCTOR_CD, " +
        " '' AS STAFF_CD, " +
        " SF.STAFF_NM, " +
        " 0 AS STAFF_DSPORDER, " +
        " MII.MNGSTATUS_CD, " +
        " MIMS.MNGSTATUS_RNM, " +
        " MII.KEEPLCT_CD, " +
        " MIKL.KEEPLCT_RNM, " +
        " MII.MNGITEMCMB1 , MII.MNGITEMCMB2 , " +
        "  V.CMBCNT_NM AS MNGCMB1_NM,V.CMBCNT_RNM AS MNGCMB1_RNM, " +
        "  W.CMBCNT_NM AS MNGCMB2_NM,W.CMBCNT_RNM AS MNGCMB2_RNM, " +
        "  MII.MNGITEMTEXT1 , MII.MNGITEMTEXT2 , " +
        "  MII.MNGITEMCHK1 , MII.MNGITEMCHK2 , MII.MNGITEMCHK3 , MII.MNGITEMCHK4 , " +
        "  MII.REMARKS , " +
        "  MII.VOLUMEKEY, " +
        " CASE WHEN MII.VOLUMEKEY IS NULL THEN " +
        "  CASE WHEN MIIP.PATIENT_NO IS NOT NULL THEN @VOLUMEKEY_PARENT ELSE @VOLUMEKEY_NONE " +
        "  END " +
        "  ELSE @VOLUMEKEY_CHILD " +
        " END AS VOLUMEKEY_NM, " +
        " '' AS PROCDIV, " +
        " '' AS LENDAIM_CD, " +
        " '' AS LENDAIM_RNM, " +
        " '' AS LCT_CD, " +
        " '' AS LCT_NM, " +
        " '' AS BORROWER_CD, " +
        " '' AS BORROWER_NM, " +
        " '' AS EXPECTBACK_DT, " +
        " '' AS ISSUE_DT, " +
        " MII.RECIPIENT_CD, " +
        " RSF.STAFF_CD AS RSF_STAFF_CD, " +
        " RSF.STAFF_NM AS RSF_STAFF_NM, " +
        " CASE WHEN MII.FIRSTRECEIVING_DT IS NULL THEN '' ELSE CONVERT(varchar, MII.FIRSTRECEIVING_DT, 111) END AS FIRSTRECEIVING_DT, " +
        " CASE WHEN MII.LASTRECEIVING_DT IS NULL THEN '' ELSE CONVERT(varchar, MII.LASTRECEIVING_DT, 111) END AS LASTRECEIVING_DT" +
        " FROM LTI_MNGITEMINFO MII" +
        " LEFT JOIN (" +
        "  SELECT DISTINCT PATIENT_NO, MNGITEM_CD, SERIAL_NO" +
        "  FROM dbo.LTI_LENDINFO" +
        "  WHERE ISSUE_DT IS NOT NULL " +
        "   AND BACK_DT IS NULL" +
        " ) LI" +
        "  ON LI.SERIAL_NO = MII.SERIAL_NO" +
        "  AND LI.MNGITEM_CD = MII.MNGITEM_CD" +
        "  AND LI.PATIENT_NO = MII.PATIENT_NO" +
        " LEFT JOIN (" +
        "  SELECT PATIENT_NO, MNGITEM_CD, SERIAL_NO, MAX(SLIP_CD) AS SLIP_CD " +
        "  FROM LTI_LENDINFO " +
        "  WHERE ISSUE_DT IS NOT NULL " +
        "    AND BACK_DT IS NULL " +
        "  GROUP BY PATIENT_NO, MNGITEM_CD, SERIAL_NO" +
        " ) LIC" +
        "  ON MII.PATIENT_NO = LIC.PATIENT_NO" +
        "  AND MII.MNGITEM_CD = LIC.MNGITEM_CD" +
        "  AND MII.SERIAL_NO = LIC.SERIAL_NO" +
        " INNER JOIN XTI_BASICINFO BI" +
        "  ON MII.PATIENT_NO = BI.PATIENT_NO" +
        " LEFT JOIN (" +
        "  SELECT PATIENT_NO, MNGITEM_CD, VOLUMEKEY " +
        "  FROM LTI_MNGITEMINFO " +
        "  WHERE VOLUMEKEY IS NOT NULL " +
        "  GROUP BY PATIENT_NO, MNGITEM_CD, VOLUMEKEY" +
        " ) MIIP" +
        "  ON MII.PATIENT_NO = MIIP.PATIENT_NO" +
        "  AND MII.MNGITEM_CD = MIIP.MNGITEM_CD" +
        "  AND MII.SERIAL_NO = MIIP.VOLUMEKEY" +
        " LEFT JOIN LTM_MNGITEM MI" +
        "  ON MII.MNGITEM_CD = MI.MNGITEM_CD" +
        " LEFT JOIN LTM_DIV1 D1" +
        "  ON MII.MNGITEM_CD = D1.MNGITEM_CD" +
        "  AND MII.DIV1_CD = D1.DIV1_CD" +
        " LEFT JOIN LTM_DIV2 D2" +
        "  ON MII.MNGITEM_CD = D2.MNGITEM_CD" +
        "  AND MII.DIV2_CD = D2.DIV2_CD" +
        " LEFT JOIN XTM_STAFF SF" +
        "  ON MII.DOCTOR_CD = SF.STAFF_CD" +
        " LEFT JOIN LTM_MNGITEMMNGSTATUS MIMS" +
        "  ON MII.MNGITEM_CD = MIMS.MNGITEM_CD" +
        "  AND MII.MNGSTATUS_CD = MIMS.MNGSTATUS_CD" +
        " LEFT JOIN LTM_MNGITEMKEEPLCT MIKL" +
        "  ON MII.MNGITEM_CD = MIKL.MNGITEM_CD" +
        "  AND MII.KEEPLCT_CD = MIKL.KEEPLCT_CD" +
        " LEFT JOIN LTM_LENDCMB V ON MII.MNGITEM_CD = V.MNGITEM_CD AND V.DIV_CD = @ITEMFREECMB1 AND MII.MNGITEMCMB1=V.CMB_CD" +
        " LEFT JOIN LTM_LENDCMB W ON MII.MNGITEM_CD = W.MNGITEM_CD AND W.DIV_CD = @ITEMFREECMB2 AND MII.MNGITEMCMB2=W.CMB_CD" +
        " LEFT JOIN XTM_STAFF RSF" +
        "  ON MII.RECIPIENT_CD = RSF.STAFF_CD"

    ''' <summary>
    ''' Unlike the receiving and update joins, this subquery keeps result rows whose MNGITEM_CD is
    ''' '0'. strSqlSelLend_FromSearchWhere drops them instead.
    ''' </summary>
    Public Const strSqlSelLend_FromSearch As String =
        " INNER JOIN (" +
        "  SELECT " +
        "   USER_CD," +
        "   SEARCH_NO," +
        "   PATIENT_NO," +
        "   MNGITEM_CD, " +
        "   SERIAL_NO" +
        "  FROM LTT_RESULT_INFO" +
        "  GROUP BY USER_CD, SEARCH_NO, PATIENT_NO, MNGITEM_CD, SERIAL_NO" +
        " ) RI" +
        "  ON MII.PATIENT_NO = RI.PATIENT_NO" +
        "  AND MII.MNGITEM_CD = RI.MNGITEM_CD" +
        "  AND MII.SERIAL_NO = RI.SERIAL_NO"

    ''' <summary>
    ''' Unlike the receiving and update forms, it does not narrow RI to one MNGITEM_CD, so a search
    ''' that found several items brings all of them. Because it begins with AND, it goes after
    ''' strSqlSelLend_Where.
    ''' </summary>
    Public Const strSqlSelLend_FromSearchWhere As String =
    " AND RI.USER_CD = @USER_CD AND RI.SEARCH_NO = @SEARCH_NO AND RI.MNGITEM_CD <> '0'"

    Public Const strSqlSelLend_Where As String =
        " WHERE ((-1 = @CHK_LEND AND ISNULL(MIMS.FIXED_CD2, '0') <> @FIXED_CD2 AND LIC.PATIENT_NO IS NULL) " +
        "  OR   (-1 <> @CHK_LEND))"

    ''' <summary>
    ''' Each lending fragment begins with AND and needs its own parameter. Since strSqlSelLend_Where
    ''' ends with a condition, any number of them can follow, in any order, before
    ''' strSqlSelLend_ORDER.
    ''' </summary>
    Public Const strSqlSelLend_PATIENT_NO As String =
        " AND MII.PATIENT_NO = @PATIENT_NO"

    Public Const strSqlSelLend_MNGITEM_CD As String =
        " AND MII.MNGITEM_CD = @MNGITEM_CD"

    ''' <summary>
    ''' Raw comparisons, as in the receiving fragments, so a NULL DIV1_CD or DIV2_CD never matches.
    ''' </summary>
    Public Const strSqlSelLend_DIV1_CD As String =
        " AND MII.DIV1_CD = @DIV1_CD"

    Public Const strSqlSelLend_DIV2_CD As String =
        " AND MII.DIV2_CD = @DIV2_CD"

    ''' <summary>
    ''' Exact match on the item's BYOREKI_NO, with no patient condition, so rows of several patients
    ''' can match.
    ''' </summary>
    Public Const strSqlSelLend_BYOREKI_NO As String =
        " AND MII.BYOREKI_NO = @BYOREKI_NO"

    ''' <summary>
    ''' The same order as strSqlSelRcv_ORDER and strSqlSelUpd_ORDER: item code, then highest serial
    ''' first, then patient. None of the list texts has its own ORDER BY, so without this fragment
    ''' SQL Server returns the rows in no defined order.
    ''' </summary>
    Public Const strSqlSelLend_ORDER As String =
        " ORDER BY MII.MNGITEM_CD, MII.SERIAL_NO DESC, MII.PATIENT_NO"

    ''' <summary>
    ''' A lending counts as open while BACK_DT is NULL. The lending and return lists treat it as out
    ''' only when ISSUE_DT is also set.
    ''' </summary>
    Public Const strSqlInsLend As String =
        "INSERT INTO LTI_LENDINFO (" +
        " PATIENT_NO, MNGITEM_CD, SERIAL_NO, LENDSERIAL_NO, SLIP_CD, " +
        " LENDAIM_CD, LCT_CD, LCT_NM, ISSUE_DT, EXPECTBACK_DT, URGEDBACK_DT, " +
        " BACK_DT, BORROWER_CD, BORROWER_NM, TAKER_CD, TAKER_NM, " +
        " LENDCLERK_CD, PERSONOFBACK_CD, BACKCLERK_CD, REMARKS, LENDCMB1, " +
        " LENDCMB2, LENDTEXT1, LENDTEXT2, LENDCHK1, LENDCHK2, LASTUPDUSER_CD, LASTUPD_DT)" +
        " VALUES (" +
        "@PATIENT_NO, @MNGITEM_CD, @SERIAL_NO, @LENDSERIAL_NO, @SLIP_CD," +
        "@LENDAIM_CD, @LCT_CD, @LCT_NM, @ISSUE_DT, @EXPECTBACK_DT, @URGEDBACK_DT," +
        "@BACK_DT, @BORROWER_CD, @BORROWER_NM, @TAKER_CD, @TAKER_NM," +
        "@LENDCLERK_CD, @PERSONOFBACK_CD, @BACKCLERK_CD, @REMARKS, @LENDCMB1," +
        "@LENDCMB2, @LENDTEXT1, @LENDTEXT2, @LENDCHK1, @LENDCHK2," +
        "@LASTUPDUSER_CD, @LASTUPD_DT)"
#End Region

#Region "↓返却用表示"
    ''' <summary>
    ''' Return list, built from LTI_LENDINFO. The INNER JOIN to LTI_MNGITEMINFO drops lending rows
    ''' whose item row no longer exists. The text has no WHERE, so strSqlSelBack_Where must come
    ''' after any strSqlSelBack_FromSearch join. It already holds a condition, so the AND fragments
    ''' can follow directly. VOLUMEKEY_NM is always '' here.
    ''' </summary>
    Public Const strSqlSelBack As String =
        "SELECT " +
        " @SELECTED AS SELECTED, " +
        " 0 AS UPDATED, " +
        " 0 AS LENDCAP, " +
        " " +
        " LI.SERIAL_NO, " +
        " LI.LENDSERIAL_NO, " +
        " LI.PATIENT_NO, " +
        " BI.PATIENT_NM, " +
        " LI.MNGITEM_CD, " +
        " MI.MNGITEM_RNM, " +
        " MII.BYOREKI_NO, " +
        " LI.SLIP_CD, " +
        " MII.DIV1_CD, " +
        " CASE WHEN MI.DIV1TEXT_FLG = @TEXT_FLG OR MI.DIV1TEXT_FLG = @TEXT_FLG_DATE THEN MII.DIV1_CD ELSE D1.DIV1_RNM END AS DIV1_RNM, " +
        " MII.DIV2_CD, " +
        " CASE WHEN MI.DIV2TEXT_FLG = @TEXT_FLG OR MI.DIV2TEXT_FLG = @TEXT_FLG_DATE THEN MII.DIV2_CD ELSE D2.DIV2_RNM END AS DIV2_RNM, " +
        " CASE WHEN MII.DATE1 IS NULL THEN '' ELSE CONVERT(varchar, MII.DATE1, 111) END AS DATE1, " +
        " CASE WHEN MII.DATE2 IS NULL THEN '' ELSE CONVERT(varchar, MII.DATE2, 111) END AS DATE2, " +
        " MII.DOCTOR_CD, " +
        " '' AS STAFF_CD, " +
        " SF.STAFF_NM, " +
        " 0 AS STAFF_DSPORDER, " +
        " MII.MNGSTATUS_CD, " +
        " MIMS.MNGSTATUS_RNM, " +
        " MII.KEEPLCT_CD, " +
        " MIKL.KEEPLCT_RNM, " +
        "  MII.MNGITEMCMB1 , MII.MNGITEMCMB2 , " +
        "  V.CMBCNT_NM AS MNGCMB1_NM,V.CMBCNT_RNM AS MNGCMB1_RNM, " +
        "  W.CMBCNT_NM AS MNGCMB2_NM,W.CMBCNT_RNM AS MNGCMB2_RNM, " +
        "  MII.MNGITEMTEXT1 , MII.MNGITEMTEXT2 , " +
        "  MII.MNGITEMCHK1 , MII.MNGITEMCHK2 , MII.MNGITEMCHK3 , MII.MNGITEMCHK4 , " +
        "  MII.REMARKS , " +
        "  MII.VOLUMEKEY, " +
        " '' AS VOLUMEKEY_NM, " +
        " '' AS PROCDIV, " +
        " LI.LENDAIM_CD, " +
        " LA.LENDAIM_RNM, " +
        " LI.LCT_CD, " +
        " LI.LCT_NM, " +
        " LI.BORROWER_CD, " +
        " LI.BORROWER_NM, " +
        " CASE WHEN LI.EXPECTBACK_DT IS NULL THEN '' ELSE CONVERT(varchar, LI.EXPECTBACK_DT, 111) END AS EXPECTBACK_DT, " +
        " CASE WHEN LI.ISSUE_DT IS NULL THEN '' ELSE CONVERT(varchar, LI.ISSUE_DT, 111) END AS ISSUE_DT, " +
        " MII.RECIPIENT_CD, " +
        " RSF.STAFF_CD AS RSF_STAFF_CD, " +
        " RSF.STAFF_NM AS RSF_STAFF_NM, " +
        " CASE WHEN MII.FIRSTRECEIVING_DT IS NULL THEN '' ELSE CONVERT(varchar, MII.FIRSTRECEIVING_DT, 111) END AS FIRSTRECEIVING_DT, " +
        " CASE WHEN MII.LASTRECEIVING_DT IS NULL THEN '' ELSE CONVERT(varchar, MII.LASTRECEIVING_DT, 111) END AS LASTRECEIVING_DT" +
        " FROM LTI_LENDINFO LI" +
        " INNER JOIN XTI_BASICINFO BI" +
        "  ON LI.PATIENT_NO = BI.PATIENT_NO" +
        " LEFT JOIN LTM_MNGITEM MI" +
        "  ON LI.MNGITEM_CD = MI.MNGITEM_CD" +
        " LEFT JOIN LTM_LENDAIM LA" +
        "  ON LI.LENDAIM_CD = LA.LENDAIM_CD" +
        " INNER JOIN LTI_MNGITEMINFO MII" +
        "  ON LI.SERIAL_NO = MII.SERIAL_NO" +
        "  AND LI.MNGITEM_CD = MII.MNGITEM_CD" +
        "  AND LI.PATIENT_NO = MII.PATIENT_NO" +
        " LEFT JOIN LTM_DIV1 D1" +
        "  ON MII.DIV1_CD = D1.DIV1_CD" +
        "  AND MII.MNGITEM_CD = D1.MNGITEM_CD" +
        " LEFT JOIN LTM_DIV2 D2" +
        "  ON MII.DIV2_CD = D2.DIV2_CD" +
        "  AND MII.MNGITEM_CD = D2.MNGITEM_CD" +
        " LEFT JOIN LTM_MNGITEMMNGSTATUS MIMS" +
        "  ON MII.MNGSTATUS_CD = MIMS.MNGSTATUS_CD" +
        "  AND MII.MNGITEM_CD = MIMS.MNGITEM_CD" +
        " LEFT JOIN LTM_MNGITEMKEEPLCT MIKL" +
        "  ON MII.KEEPLCT_CD = MIKL.KEEPLCT_CD" +
        "  AND MII.MNGITEM_CD = MIKL.MNGITEM_CD" +
        " LEFT JOIN XTM_STAFF SF" +
        "  ON MII.DOCTOR_CD = SF.STAFF_CD" +
        " LEFT JOIN LTM_LENDCMB V ON MII.MNGITEM_CD = V.MNGITEM_CD AND V.DIV_CD = @ITEMFREECMB1 AND MII.MNGITEMCMB1=V.CMB_CD" +
        " LEFT JOIN LTM_LENDCMB W ON MII.MNGITEM_CD = W.MNGITEM_CD AND W.DIV_CD = @ITEMFREECMB2 AND MII.MNGITEMCMB2=W.CMB_CD" +
        " LEFT JOIN XTM_STAFF RSF" +
        "  ON MII.RECIPIENT_CD = RSF.STAFF_CD"

    ''' <summary>
    ''' Takes only result rows with a nonzero LENDSERIAL_NO, but the join is on SERIAL_NO and not on
    ''' LENDSERIAL_NO. Every lending of a matched item therefore joins, and strSqlSelBack_Where then
    ''' keeps only the open ones.
    ''' </summary>
    Public Const strSqlSelBack_FromSearch As String =
        " INNER JOIN (" +
        " SELECT  " +
        " USER_CD,  " +
        " SEARCH_NO,  " +
        " PATIENT_NO,  " +
        " MNGITEM_CD,  " +
        " SERIAL_NO" +
        " FROM LTT_RESULT_INFO" +
        " WHERE LENDSERIAL_NO <> 0" +
        " GROUP BY USER_CD, SEARCH_NO, PATIENT_NO, MNGITEM_CD, SERIAL_NO" +
        " ) RI" +
        "  ON LI.PATIENT_NO = RI.PATIENT_NO" +
        "  AND LI.MNGITEM_CD = RI.MNGITEM_CD" +
        "  AND LI.SERIAL_NO = RI.SERIAL_NO"

    ''' <summary>
    ''' Narrows the return search join to one user and one search. It has no item condition, so
    ''' strSqlSelBack_MNGITEM_CD must be appended to limit the list to one item.
    ''' </summary>
    Public Const strSqlSelBack_FromSearchWhere As String =
        " AND RI.USER_CD = @USER_CD AND RI.SEARCH_NO = @SEARCH_NO"

    ''' <summary>
    ''' Keeps open lendings only: issued and not yet returned.
    ''' </summary>
    Public Const strSqlSelBack_Where As String =
        " WHERE LI.ISSUE_DT IS NOT NULL " +
        "  AND LI.BACK_DT IS NULL"

    ''' <summary>
    ''' Filters on LI.PATIENT_NO, which the INNER JOIN makes equal to MII.PATIENT_NO.
    ''' </summary>
    Public Const strSqlSelBack_PATIENT_NO As String =
        " AND LI.PATIENT_NO = @PATIENT_NO"

    ''' <summary>
    ''' BYOREKI_NO is taken from the item row, so this keeps each open lending of each item that
    ''' carries the number, across patients.
    ''' </summary>
    Public Const strSqlSelBack_BYOREKI_NO As String =
        " AND MII.BYOREKI_NO = @BYOREKI_NO"

    ''' <summary>
    ''' An exact match on the lending's own slip. An item with open lendings under two slips shows
    ''' one row per lending, and only the lending under the given slip passes here.
    ''' </summary>
    Public Const strSqlSelBack_SLIP_CD As String =
        " AND LI.SLIP_CD = @SLIP_CD"

    ''' <summary>
    ''' Filters MII.MNGITEM_CD, which the join makes equal to LI.MNGITEM_CD.
    ''' </summary>
    Public Const strSqlSelBack_MNGITEM_CD As String =
        " AND MII.MNGITEM_CD = @MNGITEM_CD"

    Public Const strSqlSelBack_DIV1_CD As String =
    " AND MII.DIV1_CD = @DIV1_CD"

    Public Const strSqlSelBack_DIV2_CD As String =
        " AND MII.DIV2_CD = @DIV2_CD"


    ''' <summary>
    ''' Sorting by slip first keeps the lendings of one slip together.
    ''' </summary>
    Public Const strSqlSelBack_ORDER As String =
        " ORDER BY LI.SLIP_CD, LI.MNGITEM_CD, MII.SERIAL_NO DESC, MII.PATIENT_NO"

    ''' <summary>
    ''' Setting BACK_DT closes the lending. The row then drops out of every query here that tests
    ''' BACK_DT IS NULL, and strSqlSelLend no longer counts the item as out.
    ''' </summary>
    Public Const strSqlUpdBack As String =
        "UPDATE LTI_LENDINFO" +
        " SET BACK_DT = @BACK_DT, " +
        " PERSONOFBACK_CD = @PERSONOFBACK_CD, " +
        " PERSONOFBACK_NM = @PERSONOFBACK_NM, " +
        " BACKCLERK_CD = @BACKCLERK_CD, " +
        " LASTUPDUSER_CD = @LASTUPDUSER_CD, LASTUPD_DT = @LASTUPD_DT " +
        "WHERE PATIENT_NO = @PATIENT_NO" +
        "   AND MNGITEM_CD = @MNGITEM_CD" +
        "   AND SERIAL_NO = @SERIAL_NO" +
        "   AND LENDSERIAL_NO = @LENDSERIAL_NO"
#End Region

#Region "↓更新用画面表示"

    ''' <summary>
    ''' Update list in the common display shape, with LENDCAP fixed at 1 and UPDATED 0. Like
    ''' strSqlSelRcv, it ends after the joins. strSqlSelUpd_FromSearch, strSqlSelUpd_Where, a first
    ''' condition, any further AND fragments and strSqlSelUpd_ORDER follow in that order. It applies
    ''' no lending or status filter, so items that are out, or whose status is fixed, still appear.
    ''' </summary>
    Public Const strSqlSelUpd As String =
        "SELECT " +
        " @SELECTED AS SELECTED, " +
        " 0 AS UPDATED, " +
        " 1 AS LENDCAP, " +
        " MII.SERIAL_NO, " +
        " 0 AS LENDSERIAL_NO, " +
        " MII.PATIENT_NO, " +
        " BI.PATIENT_NM, " +
        " MII.MNGITEM_CD, " +
        " MI.MNGITEM_RNM, " +
        " MII.BYOREKI_NO, " +
        " '' AS SLIP_CD, " +
        " MII.DIV1_CD, " +
        " CASE WHEN MI.DIV1TEXT_FLG = @TEXT_FLG OR MI.DIV1TEXT_FLG = @TEXT_FLG_DATE THEN MII.DIV1_CD ELSE D1.DIV1_RNM END AS DIV1_RNM, " +
        " MII.DIV2_CD, " +
        " CASE WHEN MI.DIV2TEXT_FLG = @TEXT_FLG OR MI.DIV2TEXT_FLG = @TEXT_FLG_DATE THEN MII.DIV2_CD ELSE D2.DIV2_RNM END AS DIV2_RNM, " +
        " CASE WHEN MII.DATE1 IS NULL THEN '' ELSE CONVERT(varchar, MII.DATE1, 111) END AS DATE1, " +
        " CASE WHEN MII.DATE2 IS NULL THEN '' ELSE CONVERT(varchar, MII.DATE2, 111) END AS DATE2, " +
        " MII.DOCTOR_CD, " +
        " SF.STAFF_CD, " +
        " SF.STAFF_NM, " +
        " SF.DSPORDER AS STAFF_DSPORDER, " +
        " MII.MNGSTATUS_CD, " +
        " MIMS.MNGSTATUS_RNM, " +
        " MII.KEEPLCT_CD, " +
        " MIKL.KEEPLCT_RNM, " +
            " MII.MNGITEMCMB1 , MII.MNGITEMCMB2 , " +
        "  V.CMBCNT_NM AS MNGCMB1_NM,V.CMBCNT_RNM AS MNGCMB1_RNM, " +
        "  W.CMBCNT_NM AS MNGCMB2_NM,W.CMBCNT_RNM AS MNGCMB2_RNM, " +
            "  MII.MNGITEMTEXT1 , MII.MNGITEMTEXT2 , " +
            "  MII.MNGITEMCHK1 , MII.MNGITEMCHK2 , MII.MNGITEMCHK3 , MII.MNGITEMCHK4 , " +
            "  MII.REMARKS , " +
        "  MII.VOLUMEKEY, " +
        " CASE WHEN MII.VOLUMEKEY IS NULL THEN " +
        "  CASE WHEN MIIP.PATIENT_NO IS NOT NULL THEN @VOLUMEKEY_PARENT ELSE @VOLUMEKEY_NONE " +
        "  END " +
        "  ELSE @VOLUMEKEY_CHILD " +
        " END AS VOLUMEKEY_NM, " +
        " '' AS PROCDIV, " +
        " '' AS LENDAIM_CD, " +
        " '' AS LENDAIM_RNM, " +
        " '' AS LCT_CD, " +
        " '' AS LCT_NM, " +
        " '' AS BORROWER_CD, " +
        " '' AS BORROWER_NM, " +
        " '' AS EXPECTBACK_DT, " +
        " '' AS ISSUE_DT, " +
        " MII.RECIPIENT_CD, " +
        " RSF.STAFF_CD AS RSF_STAFF_CD, " +
        " RSF.STAFF_NM AS RSF_STAFF_NM, " +
        " CASE WHEN MII.FIRSTRECEIVING_DT IS NULL THEN '' ELSE CONVERT(varchar, MII.FIRSTRECEIVING_DT, 111) END AS FIRSTRECEIVING_DT, " +
        " CASE WHEN MII.LASTRECEIVING_DT IS NULL THEN '' ELSE CONVERT(varchar, MII.LASTRECEIVING_DT, 111) END AS LASTRECEIVING_DT" +
        " FROM LTI_MNGITEMINFO MII" +
        " INNER JOIN XTI_BASICINFO BI" +
        "  ON MII.PATIENT_NO = BI.PATIENT_NO" +
        " LEFT JOIN (" +
        "  SELECT PATIENT_NO, MNGITEM_CD, VOLUMEKEY " +
        "  FROM LTI_MNGITEMINFO " +
        "  WHERE VOLUMEKEY IS NOT NULL " +
        "  GROUP BY PATIENT_NO, MNGITEM_CD, VOLUMEKEY" +
        " ) MIIP" +
        "  ON MII.PATIENT_NO = MIIP.PATIENT_NO" +
        "  AND MII.MNGITEM_CD = MIIP.MNGITEM_CD" +
        "  AND MII.SERIAL_NO = MIIP.VOLUMEKEY" +
        " LEFT JOIN LTM_MNGITEM MI" +
        "  ON MII.MNGITEM_CD = MI.MNGITEM_CD" +
        " LEFT JOIN LTM_DIV1 D1" +
        "  ON MII.MNGITEM_CD = D1.MNGITEM_CD" +
        "  AND MII.DIV1_CD = D1.DIV1_CD" +
        " LEFT JOIN LTM_DIV2 D2" +
        "  ON MII.MNGITEM_CD = D2.MNGITEM_CD" +
        "  AND MII.DIV2_CD = D2.DIV2_CD" +
        " LEFT JOIN XTM_STAFF SF" +
        "  ON MII.DOCTOR_CD = SF.STAFF_CD" +
        " LEFT JOIN LTM_MNGITEMMNGSTATUS MIMS" +
        "  ON MII.MNGITEM_CD = MIMS.MNGITEM_CD" +
        "  AND MII.MNGSTATUS_CD = MIMS.MNGSTATUS_CD" +
        " LEFT JOIN LTM_MNGITEMKEEPLCT MIKL" +
        "  ON MII.MNGITEM_CD = MIKL.MNGITEM_CD" +
        "  AND MII.KEEPLCT_CD = MIKL.KEEPLCT_CD" +
            " LEFT JOIN LTM_LENDCMB V ON MII.MNGITEM_CD = V.MNGITEM_CD AND V.DIV_CD = @ITEMFREECMB1 AND MII.MNGITEMCMB1=V.CMB_CD" +
            " LEFT JOIN LTM_LENDCMB W ON MII.MNGITEM_CD = W.MNGITEM_CD AND W.DIV_CD = @ITEMFREECMB2 AND MII.MNGITEMCMB2=W.CMB_CD" +
        " LEFT JOIN XTM_STAFF RSF" +
        "  ON MII.RECIPIENT_CD = RSF.STAFF_CD"

    ''' <summary>
    ''' Same join as strSqlSelRcv_FromSearch. Without strSqlSelUpd_FromSearchWhere, an item found by
    ''' several searches repeats once per USER_CD and SEARCH_NO.
    ''' </summary>
    Public Const strSqlSelUpd_FromSearch As String =
        " INNER JOIN (" +
        "  SELECT " +
        "   USER_CD," +
        "   SEARCH_NO," +
        "   PATIENT_NO," +
        "   MNGITEM_CD, " +
        "   SERIAL_NO" +
        "  FROM LTT_RESULT_INFO" +
        "  WHERE MNGITEM_CD <> '0'" +
        "  GROUP BY USER_CD, SEARCH_NO, PATIENT_NO, MNGITEM_CD, SERIAL_NO" +
        " ) RI" +
        "  ON MII.PATIENT_NO = RI.PATIENT_NO" +
        "  AND MII.MNGITEM_CD = RI.MNGITEM_CD" +
        "  AND MII.SERIAL_NO = RI.SERIAL_NO"

    Public Const strSqlSelUpd_FromSearchWhere As String =
    " AND RI.USER_CD = @USER_CD AND RI.SEARCH_NO = @SEARCH_NO AND RI.MNGITEM_CD = @MNGITEM_CD"

    ''' <summary>
    ''' Holds only the keyword, as in strSqlSelRcv_Where. The fragments that follow all begin with
    ''' AND, so a first condition must come before them.
    ''' </summary>
    Public Const strSqlSelUpd_Where As String =
        " WHERE "

    ''' <summary>
    ''' Item and patient together, for the normal update lookup.
    ''' </summary>
    Public Const strSqlSelUpd_NORMAL As String =
        " AND MII.MNGITEM_CD = @MNGITEM_CD AND MII.PATIENT_NO = @PATIENT_NO"

    ''' <summary>
    ''' Item and BYOREKI_NO with no patient condition, so rows of several patients can match.
    ''' </summary>
    Public Const strSqlSelUpd_BYOREKI_NO As String =
        " AND MII.MNGITEM_CD = @MNGITEM_CD AND MII.BYOREKI_NO = @BYOREKI_NO"

    ''' <summary>
    ''' strSqlSelUpd_MNGITEM_CD and strSqlSelUpd_PATIENT_NO together filter the same rows as
    ''' strSqlSelUpd_NORMAL. Appending NORMAL together with either of them repeats a condition
    ''' without changing the result.
    ''' </summary>
    Public Const strSqlSelUpd_MNGITEM_CD As String =
        " AND MII.MNGITEM_CD = @MNGITEM_CD"

    Public Const strSqlSelUpd_PATIENT_NO As String =
        " AND MII.PATIENT_NO = @PATIENT_NO"

    ''' <summary>
    ''' Raw comparisons, as in the other list fragments, so a NULL code never matches.
    ''' </summary>
    Public Const strSqlSelUpd_DIV1_CD As String =
        " AND MII.DIV1_CD = @DIV1_CD"

    Public Const strSqlSelUpd_DIV2_CD As String =
        " AND MII.DIV2_CD = @DIV2_CD"

    ''' <summary>
    ''' Within an item, the highest SERIAL_NO comes first, the same order as the receiving and
    ''' lending lists.
    ''' </summary>
    Public Const strSqlSelUpd_ORDER As String =
        " ORDER BY MII.MNGITEM_CD, MII.SERIAL_NO DESC, MII.PATIENT_NO"

    ''' <summary>
    ''' Same SET list as strSqlRcvMngItmInfo_Single. VOLUMEKEY is not written, and BYOREKI_NO
    ''' changes on this row only.
    ''' </summary>
    Public Const strSqlUpdMngItmInfo As String =
        "UPDATE LTI_MNGITEMINFO" +
        " SET" +
        "  BYOREKI_NO =@BYOREKI_NO, " +
        "  FIRSTRECEIVING_DT =@FIRSTRECEIVING_DT, " +
        "  LASTRECEIVING_DT =@LASTRECEIVING_DT, " +
        "  RECIPIENT_CD =@RECIPIENT_CD, " +
        "  KEEPLCT_CD =@KEEPLCT_CD, " +
        "  MNGSTATUS_CD =@MNGSTATUS_CD, " +
        "  REMARKS =@REMARKS, " +
        "  DATE1 = @DATE1, " +
        "  DATE2 =@DATE2, " +
        "  DOCTOR_CD =@DOCTOR_CD, " +
        "  MNGITEMCMB1 =@MNGITEMCMB1, " +
        "  MNGITEMCMB2 =@MNGITEMCMB2, " +
        "  MNGITEMTEXT1 =@MNGITEMTEXT1, " +
        "  MNGITEMTEXT2 =@MNGITEMTEXT2, " +
        "  MNGITEMCHK1 =@MNGITEMCHK1, " +
        "  MNGITEMCHK2 =@MNGITEMCHK2, " +
        "  MNGITEMCHK3 =@MNGITEMCHK3, " +
        "  MNGITEMCHK4 =@MNGITEMCHK4, " +
        "  LASTUPDUSER_CD =@LASTUPDUSER_CD, " +
        "  LASTUPD_DT = @LASTUPD_DT" +
        " WHERE PATIENT_NO = @PATIENT_NO" +
        "   AND MNGITEM_CD = @MNGITEM_CD" +
        "   AND SERIAL_NO = @SERIAL_NO"

    ''' <summary>
    ''' Same text and the same group-wide effect as strSqlRcvByoreki_No, so a change to one path
    ''' leaves the other as it was unless both are edited.
    ''' </summary>
    Public Const strSqlUpdByoreki_No As String =
        "UPDATE LTI_MNGITEMINFO SET BYOREKI_NO = @BYOREKI_NO, LASTUPDUSER_CD = @LASTUPDUSER_CD, LASTUPD_DT = @LASTUPD_DT" +
        " FROM LTI_MNGITEMINFO MII" +
        " INNER JOIN (" +
        "  SELECT PATIENT_NO, MNGITEM_CD, SERIAL_NO" +
        "  FROM LTI_MNGITEMINFO" +
        "  WHERE PATIENT_NO = @PATIENT_NO" +
        "   AND MNGITEM_CD = @MNGITEM_CD" +
        "   AND CASE WHEN VOLUMEKEY IS NULL THEN SERIAL_NO ELSE VOLUMEKEY END =" +
        "   ( " +
        "  SELECT CASE WHEN VOLUMEKEY IS NULL THEN SERIAL_NO ELSE VOLUMEKEY END " +
        "  FROM LTI_MNGITEMINFO " +
        "  WHERE PATIENT_NO = @PATIENT_NO" +
        "    AND MNGITEM_CD = @MNGITEM_CD" +
        "    AND SERIAL_NO = @SERIAL_NO" +
        "  )" +
        " ) SEL ON MII.PATIENT_NO = SEL.PATIENT_NO AND MII.MNGITEM_CD = SEL.MNGITEM_CD AND MII.SERIAL_NO = SEL.SERIAL_NO"

    ''' <summary>
    ''' Lending correction list. Unlike strSqlSelBack, it already ends with a WHERE, so the AND
    ''' fragments append directly. It also keeps rows whose ISSUE_DT is NULL, which the return list
    ''' leaves out.
    ''' </summary>
    Public Const strSqlSelLendUpd As String =
        "SELECT " +
        " @SELECTED AS SELECTED, " +
        " 0 AS UPDATED, " +
        " 0 AS LENDCAP, " +
        " " +
        " LI.SERIAL_NO, " +
        " LI.LENDSERIAL_NO, " +
        " LI.PATIENT_NO, " +
        " BI.PATIENT_NM, " +
        " LI.MNGITEM_CD, " +
        " MI.MNGITEM_RNM, " +
        " MII.BYOREKI_NO, " +
        " LI.SLIP_CD, " +
        " MII.DIV1_CD, " +
        " CASE WHEN MI.DIV1TEXT_FLG = @TEXT_FLG OR MI.DIV1TEXT_FLG = @TEXT_FLG_DATE THEN MII.DIV1_CD ELSE D1.DIV1_RNM END AS DIV1_RNM, " +
        " MII.DIV2_CD, " +
        " CASE WHEN MI.DIV2TEXT_FLG = @TEXT_FLG OR MI.DIV2TEXT_FLG = @TEXT_FLG_DATE THEN MII.DIV2_CD ELSE D2.DIV2_RNM END AS DIV2_RNM, " +
        " CASE WHEN MII.DATE1 IS NULL THEN '' ELSE CONVERT(varchar, MII.DATE1, 111) END AS DATE1, " +
        " CASE WHEN MII.DATE2 IS NULL THEN '' ELSE CONVERT(varchar, MII.DATE2, 111) END AS DATE2, " +
        " MII.DOCTOR_CD, " +
        " '' AS STAFF_CD, " +
        " SF.STAFF_NM, " +
        " 0 AS STAFF_DSPORDER, " +
        " MII.MNGSTATUS_CD, " +
        " MIMS.MNGSTATUS_RNM, " +
        " MII.KEEPLCT_CD, " +
        " MIKL.KEEPLCT_RNM, " +
            " MII.MNGITEMCMB1 , MII.MNGITEMCMB2 , " +
        "  V.CMBCNT_NM AS MNGCMB1_NM,V.CMBCNT_RNM AS MNGCMB1_RNM, " +
        "  W.CMBCNT_NM AS MNGCMB2_NM,W.CMBCNT_RNM AS MNGCMB2_RNM, " +
            "  MII.MNGITEMTEXT1 , MII.MNGITEMTEXT2 , " +
            "  MII.MNGITEMCHK1 , MII.MNGITEMCHK2 , MII.MNGITEMCHK3 , MII.MNGITEMCHK4 , " +
            "  MII.REMARKS , " +
        "  MII.VOLUMEKEY, " +
        " '' AS VOLUMEKEY_NM, " +
        " '' AS PROCDIV, " +
        " LI.LENDAIM_CD, " +
        " LA.LENDAIM_RNM, " +
        " LI.LCT_CD, " +
        " LI.LCT_NM, " +
        " LI.BORROWER_CD, " +
        " LI.BORROWER_NM, " +
        " CASE WHEN LI.EXPECTBACK_DT IS NULL THEN '' ELSE CONVERT(varchar, LI.EXPECTBACK_DT, 111) END AS EXPECTBACK_DT, " +
        " CASE WHEN LI.ISSUE_DT IS NULL THEN '' ELSE CONVERT(varchar, LI.ISSUE_DT, 111) END AS ISSUE_DT, " +
        " MII.RECIPIENT_CD, " +
        " RSF.STAFF_CD AS RSF_STAFF_CD, " +
        " RSF.STAFF_NM AS RSF_STAFF_NM, " +
        " CASE WHEN MII.FIRSTRECEIVING_DT IS NULL THEN '' ELSE CONVERT(varchar, MII.FIRSTRECEIVING_DT, 111) END AS FIRSTRECEIVING_DT, " +
        " CASE WHEN MII.LASTRECEIVING_DT IS NULL THEN '' ELSE CONVERT(varchar, MII.LASTRECEIVING_DT, 111) END AS LASTRECEIVING_DT" +
        " FROM LTI_LENDINFO LI" +
        " INNER JOIN XTI_BASICINFO BI" +
        "  ON LI.PATIENT_NO = BI.PATIENT_NO" +
        " INNER JOIN LTI_MNGITEMINFO MII" +
        "  ON LI.SERIAL_NO = MII.SERIAL_NO" +
        "  AND LI.MNGITEM_CD = MII.MNGITEM_CD" +
        "  AND LI.PATIENT_NO = MII.PATIENT_NO" +
        " LEFT JOIN LTM_MNGITEM MI" +
        "  ON LI.MNGITEM_CD = MI.MNGITEM_CD" +
        " LEFT JOIN LTM_LENDAIM LA" +
        "  ON LI.LENDAIM_CD = LA.LENDAIM_CD" +
        " LEFT JOIN LTM_DIV1 D1" +
        "  ON MII.DIV1_CD = D1.DIV1_CD" +
        "  AND MII.MNGITEM_CD = D1.MNGITEM_CD" +
        " LEFT JOIN LTM_DIV2 D2" +
        "  ON MII.DIV2_CD = D2.DIV2_CD" +
        "  AND MII.MNGITEM_CD = D2.MNGITEM_CD" +
        " LEFT JOIN LTM_MNGITEMMNGSTATUS MIMS" +
        "  ON MII.MNGSTATUS_CD = MIMS.MNGSTATUS_CD" +
        "  AND MII.MNGITEM_CD = MIMS.MNGITEM_CD" +
        " LEFT JOIN LTM_MNGITEMKEEPLCT MIKL" +
        "  ON MII.KEEPLCT_CD = MIKL.KEEPLCT_CD" +
        "  AND MII.MNGITEM_CD = MIKL.MNGITEM_CD" +
        " LEFT JOIN XTM_STAFF SF" +
        "  ON MII.DOCTOR_CD = SF.STAFF_CD" +
            " LEFT JOIN LTM_LENDCMB V ON MII.MNGITEM_CD = V.MNGITEM_CD AND V.DIV_CD = @ITEMFREECMB1 AND MII.MNGITEMCMB1=V.CMB_CD" +
            " LEFT JOIN LTM_LENDCMB W ON MII.MNGITEM_CD = W.MNGITEM_CD AND W.DIV_CD = @ITEMFREECMB2 AND MII.MNGITEMCMB2=W.CMB_CD" +
        " LEFT JOIN XTM_STAFF RSF" +
        "  ON MII.RECIPIENT_CD = RSF.STAFF_CD" +
        " WHERE LI.BACK_DT IS NULL"

    ''' <summary>
    ''' Filters on the lending row's patient, which the INNER JOIN makes equal to MII.PATIENT_NO.
    ''' </summary>
    Public Const strSqlSelLendUpd_PATIENT_NO As String =
        " AND LI.PATIENT_NO = @PATIENT_NO"

    ''' <summary>
    ''' Exact match on LI.SLIP_CD. Because the base text keeps lendings whose ISSUE_DT is NULL, a
    ''' slip can return rows not yet issued.
    ''' </summary>
    Public Const strSqlSelLendUpd_SLIP_CD As String =
        " AND LI.SLIP_CD = @SLIP_CD"

    ''' <summary>
    ''' Filters MII.MNGITEM_CD, which the join makes equal to LI.MNGITEM_CD.
    ''' </summary>
    Public Const strSqlSelLendUpd_MNGITEM_CD As String =
        " AND MII.MNGITEM_CD = @MNGITEM_CD"

    Public Const strSqlSelLendUpd_DIV1_CD As String =
        " AND MII.DIV1_CD = @DIV1_CD"

    Public Const strSqlSelLendUpd_DIV2_CD As String =
        " AND MII.DIV2_CD = @DIV2_CD"

    ''' <summary>
    ''' Slip first, as in strSqlSelBack_ORDER. The serial and patient keys are read from LI here,
    ''' which the join makes equal to the MII values used there.
    ''' </summary>
    Public Const strSqlSelLendUpd_ORDER As String =
        " ORDER BY LI.SLIP_CD, LI.MNGITEM_CD, LI.SERIAL_NO DESC, LI.PATIENT_NO"

    ''' <summary>
    ''' Edits the details of one lending. BACK_DT, SLIP_CD and the key columns are not written, so a
    ''' returned lending stays returned.
    ''' </summary>
    Public Const strSqlUpdLendUpd As String =
        "UPDATE LTI_LENDINFO" +
        " SET" +
        "  LENDAIM_CD = @LENDAIM_CD, " +
        "  LCT_CD = @LCT_CD, " +
        "  LCT_NM = @LCT_NM, " +
        "  ISSUE_DT = @ISSUE_DT, " +
        "  EXPECTBACK_DT = @EXPECTBACK_DT, " +
        "  BORROWER_CD = @BORROWER_CD, " +
        "  BORROWER_NM = @BORROWER_NM, " +
        "  TAKER_CD = @TAKER_CD, " +
        "  TAKER_NM = @TAKER_NM, " +
        "  LENDCLERK_CD = @LENDCLERK_CD, " +
        "  REMARKS = @REMARKS, " +
        "  LENDCMB1 = @LENDCMB1, " +
        "  LENDCMB2 = @LENDCMB2, " +
        "  LENDTEXT1 = @LENDTEXT1, " +
        "  LENDTEXT2 = @LENDTEXT2, " +
        "  LENDCHK1 = @LENDCHK1, " +
        "  LENDCHK2 = @LENDCHK2, " +
        "  LASTUPDUSER_CD = @LASTUPDUSER_CD, " +
        "  LASTUPD_DT = @LASTUPD_DT" +
        " WHERE PATIENT_NO = @PATIENT_NO" +
        "   AND MNGITEM_CD = @MNGITEM_CD" +
        "   AND SERIAL_NO = @SERIAL_NO" +
        "   AND LENDSERIAL_NO = @LENDSERIAL_NO"
#End Region

#End Region
#Region "　　色々変数"

    ''//'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''//次の変数は必要なところだけで宣言してください。
    ''//mngitem_rnmは表示名称、　screen_rnm　は　．．．、どちらを使うかによって異なります
    ''//table_cdは使うときは、{prmP(値)の(値)を設定し文字列として残す必要があります。
    ''//'''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Const itmDiv1title_rnm As String = "DIV1TITLE_RNM"
    ''' <summary>
    ''' The *_RNM title names are read by sqlMnginfo_Patient from LTM_MNGITEM as stored, alongside
    ''' the matching full titles.
    ''' </summary>
    Public Const itmDiv2title_rnm As String = "DIV2TITLE_RNM"

    Public Const itmDate1title_rnm As String = "DATE1TITLE_RNM"
    Public Const itmDate2title_rnm As String = "DATE2TITLE_RNM"

    ''' <summary>
    ''' The title columns are plain LTM_MNGITEM columns joined on MNGITEM_CD, so each row of one
    ''' managed item carries the same titles in sqlMnginfo_Patient.
    ''' </summary>
    Public Const itmDiv1title_nm As String = "DIV1TITLE"
    Public Const itmDiv2title_nm As String = "DIV2TITLE"
    Public Const itmDate1title_nm As String = "DATE1TITLE"
    Public Const itmDate2title_nm As String = "DATE2TITLE"
    Public Const itmMngitemtext1title_nm As String = "MNGITEMTEXT1TITLE"
    Public Const itmMngitemtext1title_rnm As String = "MNGITEMTEXT1TITLE_RNM"
    Public Const itmMngitemtext2title_nm As String = "MNGITEMTEXT2TITLE"
    Public Const itmMngitemtext2title_rnm As String = "MNGITEMTEXT2TITLE_RNM"
    Public Const itmMngitemcmb1title_nm As String = "MNGITEMCMB1TITLE"
    Public Const itmMngitemcmb1title_rnm As String = "MNGITEMCMB1TITLE_RNM"
    Public Const itmMngitemcmb2title_nm As String = "MNGITEMCMB2TITLE"
    Public Const itmMngitemcmb2title_rnm As String = "MNGITEMCMB2TITLE_RNM"
    ''' <summary>
    ''' The titles with the suffix 1 are separate LTM_MNGITEM columns from those without it;
    ''' sqlMnginfo_Patient returns both sets for each check column.
    ''' </summary>
    Public Const itmMngitemchk1title1 As String = "MNGITEMCHK1TITLE1"
    Public Const itmMngitemchk2title1 As String = "MNGITEMCHK2TITLE1"
    Public Const itmMngitemchk3title1 As String = "MNGITEMCHK3TITLE1"
    Public Const itmMngitemchk4title1 As String = "MNGITEMCHK4TITLE1"
    Public Const itmMngitemchk1title As String = "MNGITEMCHK1TITLE"
    Public Const itmMngitemchk2title As String = "MNGITEMCHK2TITLE"
    Public Const itmMngitemchk3title As String = "MNGITEMCHK3TITLE"
    Public Const itmMngitemchk4title As String = "MNGITEMCHK4TITLE"

    ''' <summary>
    ''' The value keeps the spelling of the alias in sqlMnginfo_Patient.
    ''' </summary>
    Public Const itmVolumekey_pearent As String = "VOLUMEKEY_PEARENT"

    ''' <summary>
    ''' Colors of the managed item, from LTM_MNGITEM. sqlMnginfo_Patient returns them under these
    ''' plain names and the status colors under the STATUS_ aliases.
    ''' </summary>
    Public Const itmColor_r As String = "COLOR_CD_R"
    Public Const itmColor_g As String = "COLOR_CD_G"
    Public Const itmColor_b As String = "COLOR_CD_B"

    ''' <summary>
    ''' Aliases for the status master colors, which keep them apart from the item master COLOR_CD
    ''' columns in the same query.
    ''' </summary>
    Public Const itmStatusColor_r As String = "STATUS_COLOR_CD_R"
    Public Const itmStatusColor_g As String = "STATUS_COLOR_CD_G"
    Public Const itmStatusColor_b As String = "STATUS_COLOR_CD_B"

    Public Const itmMngitemtext3title_nm As String = "MNGITEMTEXT3TITLE"
    Public Const itmMngitemtext3title_rnm As String = "MNGITEMTEXT3TITLE_RNM"

    Public Const prmPATIENTNO As String = "@PATIENTNO"
    ''' <summary>
    ''' Values compared with DIV1TEXT_FLG and DIV2TEXT_FLG. A row shows its raw DIV code as the name
    ''' when its flag equals either one.
    ''' </summary>
    Public Const prmTEXT_FLG As String = "@TEXT_FLG"
    Public Const prmTEXT_FLG_Date As String = "@TEXT_FLG_DATE"
    Public Const prmPARENTMARK As String = "@prmPARENTMARK"
    Public Const prmVALUMEMARK As String = "@prmVALUMEMARK"

#End Region
#Region "　↓管理項目情報検索(患者は指定)"
    Public Const sqlMnginfo_Patient As String =
        " SELECT A.PATIENT_NO ," +
        " A.MNGITEM_CD , B.MNGITEM_RNM, A.BYOREKI_NO, " +
        " CASE WHEN A.VOLUMEKEY IS NULL THEN A.SERIAL_NO ELSE A.VOLUMEKEY END VOLUMEKEY_PEARENT, " +
        " A.SERIAL_NO , " +
        " A.DIV1_CD, CASE WHEN B.DIV1TEXT_FLG = @TEXT_FLG OR B.DIV1TEXT_FLG = @TEXT_FLG_DATE THEN A.DIV1_CD ELSE C.DIV1_RNM END AS DIV1_RNM, " +
        " A.DIV2_CD, CASE WHEN B.DIV2TEXT_FLG = @TEXT_FLG OR B.DIV2TEXT_FLG = @TEXT_FLG_DATE THEN A.DIV2_CD ELSE D.DIV2_RNM END AS DIV2_RNM, " +
        " B.COLOR_CD_R, B.COLOR_CD_G, B.COLOR_CD_B," +
        " E.COLOR_CD_R AS STATUS_COLOR_CD_R, E.COLOR_CD_G AS STATUS_COLOR_CD_G, E.COLOR_CD_B AS STATUS_COLOR_CD_B," +
        " A.FIRSTRECEIVING_DT, A.LASTRECEIVING_DT , A.RECIPIENT_CD , " +
        " A.KEEPLCT_CD, F.KEEPLCT_RNM , A.MNGSTATUS_CD , E.MNGSTATUS_RNM , A.REMARKS , " +
        " A.DATE1 , A.DATE2 , " +
        " A.DOCTOR_CD ,G.STAFF_NM , " +
            " A.MNGITEMCMB1 , A.MNGITEMCMB2 ," +
        " V.CMBCNT_NM AS MNGCMB1_NM,V.CMBCNT_RNM AS MNGCMB1_RNM,V.DSPORDER AS MNGCMB1_DSPORDER," +
        " W.CMBCNT_NM AS MNGCMB2_NM,W.CMBCNT_RNM AS MNGCMB2_RNM,W.DSPORDER AS MNGCMB2_DSPORDER," +
            " A.MNGITEMTEXT1 , A.MNGITEMTEXT2 , " +
            " A.MNGITEMCHK1 , A.MNGITEMCHK2 , A.MNGITEMCHK3 , A.MNGITEMCHK4 , " +
            " A.VOLUMEKEY , " +
            " A.LASTUPDUSER_CD , A.LASTUPD_DT, " +
            " " +
            " B.DIV1TITLE, B.DIV2TITLE, B.DATE1TITLE, B.DATE2TITLE, " +
            " B.DIV1TITLE_RNM, B.DIV2TITLE_RNM, B.DATE1TITLE_RNM, B.DATE2TITLE_RNM, " +
        " B.MNGITEMTEXT1TITLE, B.MNGITEMTEXT1TITLE_RNM, " +
        " B.MNGITEMTEXT2TITLE, B.MNGITEMTEXT2TITLE_RNM, " +
        " B.MNGITEMCMB1TITLE, B.MNGITEMCMB1TITLE_RNM, " +
        " B.MNGITEMCMB2TITLE, B.MNGITEMCMB2TITLE_RNM, " +
        " B.MNGITEMCHK1TITLE, B.MNGITEMCHK2TITLE, B.MNGITEMCHK3TITLE, " +
        " B.MNGITEMCHK4TITLE, " +
        " B.MNGITEMCHK1TITLE1, B.MNGITEMCHK2TITLE1, B.MNGITEMCHK3TITLE1, " +
        " B.MNGITEMCHK4TITLE1, " +
        " B.MNGITEMTEXT3TITLE,B.MNGITEMTEXT3TITLE_RNM, " +
        " CASE WHEN VOLUMEKEY IS NULL THEN @prmPARENTMARK ELSE @prmVALUMEMARK END AS VOLUMEKEY_NM " +
        " FROM LTI_MNGITEMINFO A " +
        " LEFT JOIN LTM_MNGITEM B ON A.MNGITEM_CD = B.MNGITEM_CD " +
        " LEFT JOIN LTM_DIV1 C ON A.MNGITEM_CD = C.MNGITEM_CD AND A.DIV1_CD = C.DIV1_CD " +
        " LEFT JOIN LTM_DIV2 D ON A.MNGITEM_CD = D.MNGITEM_CD AND A.DIV2_CD = D.DIV2_CD " +
        " LEFT JOIN LTM_MNGITEMMNGSTATUS E ON A.MNGITEM_CD = E.MNGITEM_CD AND A.MNGSTATUS_CD = E.MNGSTATUS_CD " +
        " LEFT JOIN LTM_MNGITEMKEEPLCT F ON A.MNGITEM_CD = F.MNGITEM_CD AND A.KEEPLCT_CD = F.KEEPLCT_CD " +
        " LEFT JOIN XTM_STAFF G ON A.DOCTOR_CD = G.STAFF_CD " +
        " LEFT JOIN LTM_LENDCMB V ON A.MNGITEM_CD = V.MNGITEM_CD AND V.DIV_CD = @LENDCMB1 AND A.MNGITEMCMB1=V.CMB_CD" +
            " LEFT JOIN LTM_LENDCMB W ON A.MNGITEM_CD = W.MNGITEM_CD AND W.DIV_CD = @LENDCMB2 AND A.MNGITEMCMB2=W.CMB_CD" +
        " WHERE  PATIENT_NO =  @PATIENTNO ORDER BY A.PATIENT_NO, A.MNGITEM_CD, " +
        " CASE WHEN A.VOLUMEKEY IS NULL THEN A.SERIAL_NO ELSE A.VOLUMEKEY END DESC, A.SERIAL_NO DESC"
#End Region
#Region "　↓返却用画面表示(貸出情報)"
    Public Const itmSORTKEY1 As String = "SORTKEY1"
    ''' <summary>
    ''' The raw RECIPIENT_CD column, which the display queries return beside the RSF_STAFF_CD alias.
    ''' The two hold the same code when a staff row matches; RSF_STAFF_CD is DBNull when none does.
    ''' </summary>
    Public Const itmRECIPIENT_CD As String = "RECIPIENT_CD"
    Public Const itmRECIPIENT_NM As String = "RECIPIENT_NM"

    ''' <summary>
    ''' The queries here return the combo names as MNGCMB1_NM and MNGCMB1_RNM. These constants have
    ''' different texts and do not name those aliases.
    ''' </summary>
    Public Const itmMNGITEMCMB1_NM As String = "MNGITEMCMB1_NM"
    Public Const itmMNGITEMCMB1_RNM As String = "MNGITEMCMB1_RNM"
    Public Const itmMNGITEMCMB2_NM As String = "MNGITEMCMB2_NM"
    Public Const itmMNGITEMCMB2_RNM As String = "MNGITEMCMB2_RNM"

    Public Const itmMNGITEMCHK1_NM As String = "MNGITEMCHK1_NM"
    Public Const itmMNGITEMCHK2_NM As String = "MNGITEMCHK2_NM"
    Public Const itmMNGITEMCHK3_NM As String = "MNGITEMCHK3_NM"
    Public Const itmMNGITEMCHK4_NM As String = "MNGITEMCHK4_NM"
    ''' <summary>
    ''' Raw check columns, returned as stored by each display query and by sqlMnginfo_Patient.
    ''' </summary>
    Public Const itmMNGITEMCHK1 As String = "MNGITEMCHK1"
    Public Const itmMNGITEMCHK2 As String = "MNGITEMCHK2"
    Public Const itmMNGITEMCHK3 As String = "MNGITEMCHK3"
    Public Const itmMNGITEMCHK4 As String = "MNGITEMCHK4"

    Public Const itmUPDMODE As String = "UPDMODE"                           'フラグ操作時の処理を分岐

    Public Const itmDOCTORTITLE As String = "DOCTORTITLE"
    Public Const itmUSER_NM As String = "USER_NM"

    Public Const itmLCT_RNM As String = "LCT_RNM"
    Public Const itmLDCMB1_CMBCNT_NM As String = "LDCMB1_CMBCNT_NM"
    Public Const itmLDCMB1_CMBCNT_RNM As String = "LDCMB1_CMBCNT_RNM"
    Public Const itmLDCMB2_CMBCNT_NM As String = "LDCMB2_CMBCNT_NM"
    Public Const itmLDCMB2_CMBCNT_RNM As String = "LDCMB2_CMBCNT_RNM"
    Public Const itmLENDCHK1_NM As String = "LENDCHK1_NM"
    Public Const itmLENDCHK2_NM As String = "LENDCHK2_NM"
    Public Const itmBACKCLERK_NM As String = "BACKCLERK_NM"
    Public Const itmLENDINFO_REMARKS As String = "LENDINFO_REMARKS"
    Public Const itmMNGITEM_NM As String = "MNGITEM_NM"
    Public Const itmPATIENT_KNM As String = "PATIENT_KNM"
    Public Const itmGENDER_NM As String = "GENDER_NM"
    Public Const itmDIV1_NM As String = "DIV1_NM"
    Public Const itmDIV2_NM As String = "DIV2_NM"
    Public Const itmDOC_STAFF_NM As String = "DOC_STAFF_NM"
    Public Const itmFIRSTRECEIVING_DT As String = "FIRSTRECEIVING_DT"
    Public Const itmLASTRECEIVING_DT As String = "LASTRECEIVING_DT"
    Public Const itmMNGSTATUS_NM As String = "MNGSTATUS_NM"
    Public Const itmKEEPLCT_NM As String = "KEEPLCT_NM"
    ''' <summary>
    ''' Raw text columns of the item row, returned as stored.
    ''' </summary>
    Public Const itmMNGITEMTEXT1 As String = "MNGITEMTEXT1"
    Public Const itmMNGITEMTEXT2 As String = "MNGITEMTEXT2"
    ''' <summary>
    ''' In the lending lists, the column named REMARKS is MII.REMARKS, the item's remarks. The
    ''' lending row's own REMARKS, written by strSqlInsLend and strSqlUpdLendUpd, is not returned by
    ''' those lists.
    ''' </summary>
    Public Const itmREMARKS As String = "REMARKS"
#Region "　View帳票用　項目追記　"
    Public Const itmDIV1TITLE As String = "DIV1TITLE"
    Public Const itmDIV2TITLE As String = "DIV2TITLE"
    Public Const itmBYOREKITITLE As String = "BYOREKITITLE"
    Public Const itmDATE1TITLE As String = "DATE1TITLE"
    Public Const itmDATE2TITLE As String = "DATE2TITLE"
    Public Const itmMNGITEMCMB1TITLE As String = "MNGITEMCMB1TITLE"
    Public Const itmMNGITEMCMB2TITLE As String = "MNGITEMCMB2TITLE"
    Public Const itmMNGITEMTEXT1TITLE As String = "MNGITEMTEXT1TITLE"
    Public Const itmMNGITEMTEXT2TITLE As String = "MNGITEMTEXT2TITLE"
    Public Const itmMNGITEMTEXT3TITLE As String = "MNGITEMTEXT3TITLE"

    Public Const itmLENDAIM_NM As String = "LENDAIM_NM"
    ''' <summary>
    ''' No display query here returns BACK_DT. The open lists test it in their WHERE, so each row
    ''' they return has it NULL.
    ''' </summary>
    Public Const itmBACK_DT As String = "BACK_DT"

    Public Const itmSTD_BOR_STAFFDIV_NM As String = "STD_BOR_STAFFDIV_NM"
    Public Const itmSTD_BOR_STAFFDIV_RNM As String = "STD_BOR_STAFFDIV_RNM"
    Public Const itmSTD_TAK_STAFFDIV_NM As String = "STD_TAK_STAFFDIV_NM"
    Public Const itmSTD_TAK_STAFFDIV_RNM As String = "STD_TAK_STAFFDIV_RNM"
    Public Const itmTAKER_NM As String = "TAKER_NM"
    Public Const itmST_LDC_STAFF_NM As String = "ST_LDC_STAFF_NM"
    Public Const itmPERSONOFBACK_NM As String = "PERSONOFBACK_NM"
    Public Const itmLENDTEXT1 As String = "LENDTEXT1"
    Public Const itmLENDTEXT2 As String = "LENDTEXT2"

#End Region


#End Region
#Region "　↓ADD 2012/10/10 帳票作成用に作業テーブル削除処理追記　--- START"

    Public Const prmHOST_NM As String = "@HOST_NM"
    ''' <summary>
    ''' The five report-id slots are joined with OR, so their order does not matter, and giving one
    ''' id in two slots deletes the same rows as giving it once.
    ''' </summary>
    Public Const prmPRT_ID_1 As String = "@PRT_ID_1"
    Public Const prmPRT_ID_2 As String = "@PRT_ID_2"
    Public Const prmPRT_ID_3 As String = "@PRT_ID_3"
    Public Const prmPRT_ID_4 As String = "@PRT_ID_4"
    Public Const prmPRT_ID_5 As String = "@PRT_ID_5"

#Region "　↓入出庫作業テーブル削除処理追記"
    ''' <summary>
    ''' Each work table is cleared for one HOST_NM only, leaving the rows of other hosts in place.
    ''' </summary>
    Public Const sqlDel_LTW_ADDLIST_WORK As String =
                        "DELETE FROM LTW_ADDLIST_WORK " &
                        "WHERE HOST_NM = @HOST_NM"

    ''' <summary>
    ''' Like the other work-table deletes, these take no user or date condition, so a host's earlier
    ''' rows go whatever their age or user.
    ''' </summary>
    Public Const sqlDel_LTW_BACKLIST_WORK As String =
                        "DELETE FROM LTW_BACKLIST_WORK " &
                        "WHERE HOST_NM = @HOST_NM"

    Public Const sqlDel_LTW_UPDLIST_WORK As String =
                        "DELETE FROM LTW_UPDLIST_WORK " &
                        "WHERE HOST_NM = @HOST_NM"

    Public Const sqlDel_LTW_RCVLIST_WORK As String =
                        "DELETE FROM LTW_RCVLIST_WORK " &
                        "WHERE HOST_NM = @HOST_NM"

    ''' <summary>
    ''' Deletes only the listed report ids for the host. A slot set to DBNull matches no row,
    ''' because PRT_ID = NULL is never true. All five parameters must still be added, or the
    ''' statement fails.
    ''' </summary>
    Public Const sqlDel_XTW_HEADER_WORK As String =
                        "DELETE FROM XTW_HEADER_WORK " &
                        "WHERE HOST_NM = @HOST_NM AND " &
                        "( PRT_ID = @PRT_ID_1 OR PRT_ID = @PRT_ID_2 OR " &
                        "PRT_ID = @PRT_ID_3 OR PRT_ID = @PRT_ID_4 OR " &
                        "PRT_ID = @PRT_ID_5 ) "

#End Region

#End Region
End Class
